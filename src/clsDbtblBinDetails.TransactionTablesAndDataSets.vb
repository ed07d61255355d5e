Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBinDetails

#Region " Methods "

#Region " GetDataTable "

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDttblBinDetails object.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDttblBinDetails</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBinDetails

        ' Runs an equality-filtered SELECT over tblBinDetails, with one condition per parameter in
        ' aspParams. A parameter whose value is DBNull matches no rows, because "column = NULL" is
        ' never true under SQL Server's default ANSI_NULLS setting.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDttblBinDetails

            ' These column names are what Fill matches against the typed table. A column that is
            ' added to the table but not to this list stays empty in every returned row.
            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    ' This exception is raised inside the Try, so the general Catch below wraps it
                    ' again. Callers receive an ApplicationException whose InnerException carries
                    ' this message. The check runs before the command is built, so no SQL is sent
                    ' when a name is wrong.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' The column name is the parameter name with '@' stripped from both ends. For
                ' example, "@BinDetailsBoatID" becomes "[BinDetailsBoatID] = @BinDetailsBoatID". A
                ' parameter only filters correctly when its name, minus the '@', is exactly one of
                ' the selected column names.
                lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

            Next

            ' With no parameters the WHERE clause is left off and every row in the table is
            ' returned. Conditions are joined with AND, so each added parameter narrows the result
            ' further.
            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            ' If scConnection has a pending local transaction, stTransaction must be that
            ' transaction, or the command fails with InvalidOperationException. Pass Nothing when
            ' there is no transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' A SqlParameter can belong to only one parameter collection at a time, and
                ' disposing the command does not release it from this one. The same parameter
                ' objects therefore cannot be passed to a second call or a second command. Build
                ' new SqlParameter instances for each call.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDttblBinDetails
                    ' Fill opens the connection if it is closed and closes it again afterwards. An
                    ' already open connection is left open. Rows are matched to the typed table's
                    ' columns by the column names in the SELECT.
                    sdaAdapter.Fill(clsData)

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so callers see the abort itself rather
            ' than an ApplicationException wrapper. The runtime raises it again at the end of the
            ' catch block in any case.
            Throw
        Catch ex As Exception
            ' Every other failure reaches the caller as an ApplicationException with the original
            ' exception as InnerException and its message appended. This includes connection and
            ' SQL errors as well as the missing '@' check.
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTable

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDttblBinDetails object.
    ''' </summary>
    ''' <param name="strOrderBy">String. The order by clause of the SQL select statement.</param>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDttblBinDetails</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBinDetails

        ' Same filtering as GetDataTable, with strOrderBy added after the WHERE clause. ORDER BY
        ' has to follow WHERE for the statement to be valid.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDttblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

            Next

            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            ' strOrderBy is appended as SQL text rather than as a parameter. It must be a valid
            ' ORDER BY list of selected columns, such as "[BinDetailsDate] DESC". An empty string
            ' leaves a bare ORDER BY, which SQL Server rejects, and that error reaches the caller
            ' wrapped in an ApplicationException.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameters are attached to this command, so they cannot be reused in another
                ' call.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDttblBinDetails
                    sdaAdapter.Fill(clsData)

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTableSort

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" with the value of string fields containing
    ''' the value of the corresponding search criteria using the SQL LIKE clause.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDttblBinDetails</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBinDetails

        ' Pattern search. String-valued parameters are compared with LIKE and all others with
        ' equality, and all conditions are joined by AND. Parameter names follow the same '@' and
        ' column-name rule as GetDataTable.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDttblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Only values of type String are compared with LIKE. Numbers, dates, Nothing and
                ' DBNull fall through to equality. LIKE adds no wildcards of its own, so the
                ' caller must put them in the value: "%A%" matches any value containing A, while
                ' "A" without '%' matches only the whole value.
                If TypeOf (aspParam.Value) Is System.String Then
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
                End If

            Next

            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDttblBinDetails
                    sdaAdapter.Fill(clsData)

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTableLike

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" with the value of string fields containing
    ''' the value of the corresponding search criteria using the SQL LIKE clause.
    ''' </summary>
    ''' <param name="strOrderBy">String. The order by clause of the SQL select statement.</param>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDttblBinDetails</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBinDetails

        ' Same as GetDataTableLike, with strOrderBy added after the WHERE clause.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDttblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                If TypeOf (aspParam.Value) Is System.String Then
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
                End If

            Next

            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            ' Same ORDER BY rule as GetDataTableSort: strOrderBy must be a non-empty, valid list
            ' of selected columns.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDttblBinDetails
                    sdaAdapter.Fill(clsData)

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTableLikeSort

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDttblBinDetails object.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="intBinDetailsID">Int32. The value of the field "BinDetailsID" to be retrieved.</param>
    ''' <param name="intBinDetailsBoatID">Int32. The value of the field "BinDetailsBoatID" to be retrieved.</param>
    ''' <param name="intBinDetailsFishSpeciesID">Int32. The value of the field "BinDetailsFishSpeciesID" to be retrieved.</param>
    ''' <returns>clsDttblBinDetails</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinDetailsID As Int32, ByVal intBinDetailsBoatID As Int32, ByVal intBinDetailsFishSpeciesID As Int32) As clsDttblBinDetails

        ' Looks up rows matching all three key columns at once. When no row matches, the result is
        ' an empty table, not Nothing.
        Try

            Dim strSQL As String
            Dim clsData As clsDttblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] " & _
                                  "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' AddWithValue with an Int32 gives each key parameter SqlDbType.Int. The names
                ' here must match the placeholders in the WHERE clause above.
                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDttblBinDetails
                    sdaAdapter.Fill(clsData)

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTable

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDttblBinDetails object.
    ''' </summary>
    ''' <param name="strOrderBy">String. The order by clause of the SQL select statement.</param>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="intBinDetailsID">Int32. The value of the field "BinDetailsID" to be retrieved.</param>
    ''' <param name="intBinDetailsBoatID">Int32. The value of the field "BinDetailsBoatID" to be retrieved.</param>
    ''' <param name="intBinDetailsFishSpeciesID">Int32. The value of the field "BinDetailsFishSpeciesID" to be retrieved.</param>
    ''' <returns>clsDttblBinDetails</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinDetailsID As Int32, ByVal intBinDetailsBoatID As Int32, ByVal intBinDetailsFishSpeciesID As Int32) As clsDttblBinDetails

        Try

            Dim strSQL As String
            Dim clsData As clsDttblBinDetails

            ' The key conditions are fixed, so strOrderBy only orders the rows that match all
            ' three keys. An empty strOrderBy leaves a bare ORDER BY, which SQL Server rejects.
            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] " & _
                                      "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDttblBinDetails
                    sdaAdapter.Fill(clsData)

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTableSort

#End Region ' GetDataTable Methods

#Region " GetDataSet "

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDstblBinDetails object.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblBinDetails

        ' Returns every row in the table with no filter. The rows go into the dataset's
        ' "tblBinDetails" table.
        Try

            Dim strSQL As String
            Dim clsData As clsDstblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    ' The source-table name sends the rows into the dataset table called
                    ' "tblBinDetails". Without it, the adapter's default mapping would put them
                    ' into a table named "Table".
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSet

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDstblBinDetails object.
    ''' </summary>
    ''' <param name="strOrderBy">String. The order by clause of the SQL select statement.</param>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblBinDetails

        Try

            Dim strSQL As String
            Dim clsData As clsDstblBinDetails

            ' strOrderBy follows the same rule as in GetDataTableSort: it must be a non-empty,
            ' valid ORDER BY list.
            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetSort

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDstblBinDetails object.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails

        ' Dataset form of the equality-filtered GetDataTable. It uses the same '@' and column-name
        ' rule, and an empty parameter list returns every row.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDstblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

            Next

            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' These parameter objects become owned by this command's collection and must not
                ' be passed to another call.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSet

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDstblBinDetails object.
    ''' </summary>
    ''' <param name="strOrderBy">String. The order by clause of the SQL select statement.</param>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails

        ' Dataset form of GetDataTableSort. The filter conditions come first, then strOrderBy,
        ' which must be a valid ORDER BY list.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDstblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

            Next

            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetSort

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" with the value of string fields containing
    ''' the value of the corresponding search criteria using the SQL LIKE clause.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails

        ' Dataset form of GetDataTableLike. Only String values use LIKE, and the caller supplies
        ' any '%' or '_' wildcards.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDstblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Nothing and DBNull are not String, so such a parameter gets an equality
                ' condition.
                If TypeOf (aspParam.Value) Is System.String Then
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
                End If

            Next

            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetLike

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" with the value of string fields containing
    ''' the value of the corresponding search criteria using the SQL LIKE clause.
    ''' </summary>
    ''' <param name="strOrderBy">String. The order by clause of the SQL select statement.</param>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="aspParams">SqlParameter[]. An array of SqlParameter's containing the search criteria.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails

        ' Dataset form of GetDataTableLikeSort. The LIKE or equality conditions come first, then
        ' strOrderBy.
        Try

            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim lstCriteria As New System.Collections.Generic.List(Of String)
            Dim clsData As clsDstblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], " & _
                            "[SSMA_TimeStamp] FROM [tblBinDetails]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                If TypeOf (aspParam.Value) Is System.String Then
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstCriteria.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
                End If

            Next

            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetLikeSort

    '''<summary>
    ''' Retrieves data from the table "tblBinDetails" and returns it in a clsDstblBinDetails object.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="intBinDetailsID">Int32. The value of the field "BinDetailsID" to be retrieved.</param>
    ''' <param name="intBinDetailsBoatID">Int32. The value of the field "BinDetailsBoatID" to be retrieved.</param>
    ''' <param name="intBinDetailsFishSpeciesID">Int32. The value of the field "BinDetailsFishSpeciesID" to be retrieved.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinDetailsID As Int32, ByVal intBinDetailsBoatID As Int32, ByVal intBinDetailsFishSpeciesID As Int32) As clsDstblBinDetails

        ' Dataset form of the three-key lookup. The dataset's "tblBinDetails" table is empty when
        ' no row matches.
        Try

            Dim strSQL As String
            Dim clsData As clsDstblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] " & _
                                  "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using

            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSet

#End Region ' GetDataSet Methods

#Region " GetRecord "

    ''' <summary>
    ''' Selects a single record from the table "tblBinDetails" using a clsDstblBinDetails object.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection. The connection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction. The database transaction.</param>
    ''' <param name="intBinDetailsID">Int32. The value of the field "BinDetailsID" to be retrieved.</param>
    ''' <param name="intBinDetailsBoatID">Int32. The value of the field "BinDetailsBoatID" to be retrieved.</param>
    ''' <param name="intBinDetailsFishSpeciesID">Int32. The value of the field "BinDetailsFishSpeciesID" to be retrieved.</param>
    ''' <returns>clsDstblBinDetails</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinDetailsID As Int32, ByVal intBinDetailsBoatID As Int32, ByVal intBinDetailsFishSpeciesID As Int32) As clsDstblBinDetails

        ' Runs the same three-key query as the key overload of GetDataSet. Every row matching all
        ' three key values is returned, and none when there is no match.
        Try

            Dim strSQL As String
            Dim clsData As clsDstblBinDetails

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] " & _
                                  "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    clsData = New clsDstblBinDetails
                    ' The rows go into the "tblBinDetails" table of the dataset. Callers read the
                    ' record from that table, not from a table named "Table".
                    sdaAdapter.Fill(clsData, "tblBinDetails")

                End Using
            End Using

            Return clsData

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblBinDetails.GetRecord: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try

    End Function ' GetRecord

#End Region ' GetRecord Methods

#End Region ' Methods

End Class ' clsDbtblBinDetails
