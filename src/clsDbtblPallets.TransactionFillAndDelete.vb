Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPallets
    ''' <summary>
    ''' Runs a SELECT of every tblPallets column into the "tblPallets" table of dsDataSet, inside
    ''' the caller's open connection and transaction. Each SqlParameter passed in becomes one
    ''' equality test on the column of the same name. The parameters are usually built with the
    ''' Param* helpers further down.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                    & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                    & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], " _
                    & "[SSMA_TimeStamp] " _
                    & "FROM [tblPallets]"

            ' Each parameter yields one "[column] = @name" fragment. The parameter name therefore
            ' has to be the column name with a leading '@', or the server reports an unknown
            ' column.
            Dim aclsWhereFields As New List(Of String)
            Dim sparam As SqlParameter
            For Each sparam In aspParams
                ' Checked before any SQL runs, so a badly named parameter never reaches the
                ' server. The thrown ApplicationException is caught below and wrapped like any
                ' other failure.
                If Not sparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & sparam.ParameterName)
                End If
                ' Trim("@"c) removes '@' characters from both ends. For example, "@PalletStatus"
                ' becomes the fragment "[PalletStatus] = @PalletStatus".
                aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
            Next sparam
            ' With no parameters the list is empty and no WHERE is added, so every row of
            ' tblPallets is loaded. With two parameters, such as @PalletStatus and
            ' @PalletFinished, the text becomes "WHERE [PalletStatus] = @PalletStatus AND
            ' [PalletFinished] = @PalletFinished".
            If aclsWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aclsWhereFields.ToArray, " AND ")
            End If

            ' The command is enlisted in stTransaction, so it sees that transaction's uncommitted
            ' changes. SqlClient requires the transaction to belong to scConnection.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects are attached to this command's collection. The
                ' WHERE text above refers to them by name, so the two must come from the same
                ' array.
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' DataAdapter.Fill creates the "tblPallets" table in the data set if it is
                    ' absent. Otherwise it adds the fetched rows to the existing table.
                    daAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged rather than wrapped, so callers still see
            ' the abort as an abort.
            Throw
        Catch Ex As Exception
            ' Every other failure, including a SQL error or the '@' check above, is wrapped with
            ' the table name. The original exception is kept as InnerException.
            Throw New ApplicationException("clsDbtblPallets.Fill: " _
                & "Error retrieving data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same filtered SELECT as the parameter-array Fill, with an ORDER BY added so rows reach the
    ''' data set in the requested order.
    ''' </summary>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                    & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                    & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], " _
                    & "[SSMA_TimeStamp] " _
                    & "FROM [tblPallets]"

            Dim aclsWhereFields As New List(Of String)
            Dim sparam As SqlParameter
            For Each sparam In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & sparam.ParameterName)
                End If
                aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
            Next sparam
            If aclsWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aclsWhereFields.ToArray, " AND ")
            End If

            ' strOrderBy is appended as SQL text, not as a parameter. It must be a valid column
            ' list such as "[PalletDate] DESC, [PalletID]", and an empty string leaves a dangling
            ' ORDER BY that the server rejects.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    daAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Fill: " _
                & "Error retrieving data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Variant of the parameter-array Fill in which text parameters are matched as patterns. This
    ''' lets a value from LikeParamPalletFishSpecies, such as "%cod%", find partial matches.
    ''' </summary>
    Friend Shared Sub FillLike(dsDataSet As DataSet, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                    & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                    & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], " _
                    & "[SSMA_TimeStamp] " _
                    & "FROM [tblPallets]"

            Dim aclsWhereFields As New List(Of String)
            Dim sparam As SqlParameter
            For Each sparam In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & sparam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on SqlDbType. A string
                ' value gets LIKE.
                If TypeOf sparam.Value Is String Then
                    aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] LIKE " & sparam.ParameterName)
                Else
                    ' Non-string values get an exact "=" test. This includes numbers, dates,
                    ' booleans, and DBNull.Value from a null-valued Param* helper.
                    aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
                End If
            Next sparam
            If aclsWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aclsWhereFields.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    daAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Fill: " _
                & "Error retrieving data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Combines the LIKE matching of FillLike with the caller-supplied ORDER BY of FillSort. Both
    ''' the WHERE and the ORDER BY parts follow the same rules as in those methods.
    ''' </summary>
    Friend Shared Sub FillLikeSort(dsDataSet As DataSet, strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                    & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                    & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], " _
                    & "[SSMA_TimeStamp] " _
                    & "FROM [tblPallets]"

            Dim aclsWhereFields As New List(Of String)
            Dim sparam As SqlParameter
            For Each sparam In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & sparam.ParameterName)
                End If
                If TypeOf sparam.Value Is String Then
                    aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] LIKE " & sparam.ParameterName)
                Else
                    aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
                End If
            Next sparam
            If aclsWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aclsWhereFields.ToArray, " AND ")
            End If

            ' As in FillSort, strOrderBy is inserted verbatim after the WHERE clause. It must not
            ' be empty.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    daAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Fill: " _
                & "Error retrieving data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads at most the single row whose PalletID equals intPalletID, since the WHERE is fixed on
    ''' that one column. The row goes into the "tblPallets" table of dsDataSet through the caller's
    ''' connection and transaction.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet, scConnection As SqlConnection, stTransaction As SqlTransaction, intPalletID As Integer)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                    & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                    & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], " _
                    & "[SSMA_TimeStamp] " _
                    & "FROM [tblPallets] " _
                    & "WHERE [PalletID] = @PalletID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers an Int parameter from the Integer argument, matching
                ' ParamPalletID.
                cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    daAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Fill: " _
                & "Error retrieving data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the row with the given PalletID on a connection of its own, outside any caller
    ''' transaction. An ID that matches no row deletes nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Delete(intPalletID As Integer)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblPallets] WHERE [PalletID] = @PalletID"

            ' The connection string comes from the shared g_strConnectionString. The Using block
            ' closes the connection even when the delete throws.
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, cnConnection)
                    cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                    cmdCommand.ExecuteNonQuery()
                End Using

                cnConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Delete: " _
                & "Error deleting data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    Friend Shared Sub Delete(ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblPallets]"

            Dim aclsWhereFields As New List(Of String)
            Dim sparam As SqlParameter
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()

                ' The '@' check runs after the connection is opened. A bad name therefore throws
                ' inside the Using, which still disposes the connection.
                For Each sparam In aspParams
                    If Not sparam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                            & sparam.ParameterName)
                    End If
                    aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
                Next sparam
                ' With no parameters there is no WHERE clause, so the statement deletes every row
                ' in tblPallets.
                If aclsWhereFields.Count > 0 Then
                    strSQL &= " WHERE " & Join(aclsWhereFields.ToArray, " AND ")
                End If

                Using cmdCommand As New SqlCommand(strSQL, cnConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    cmdCommand.ExecuteNonQuery()
                End Using

                cnConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Delete: " _
                & "Error deleting data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one row by PalletID on a connection the caller has already opened. The caller keeps
    ''' ownership of that connection, and this method never closes it.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, intPalletID As Integer)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblPallets] WHERE [PalletID] = @PalletID"

            ' No transaction is passed. If scConnection has a pending local transaction, SqlClient
            ' rejects the command, so the overload with stTransaction must be used in that case.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Delete: " _
                & "Error deleting data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-array delete on the caller's open connection, without a transaction. Rows are
    ''' matched by the AND-joined equality tests described for Fill.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblPallets]"

            Dim aclsWhereFields As New List(Of String)
            Dim sparam As SqlParameter
            For Each sparam In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & sparam.ParameterName)
                End If
                aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
            Next sparam
            ' Passing no parameters leaves the statement unfiltered, so it removes all pallets.
            If aclsWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aclsWhereFields.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Delete: " _
                & "Error deleting data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one row by PalletID as part of the caller's transaction. The delete is undone if
    ''' that transaction is rolled back.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, intPalletID As Integer)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblPallets] WHERE [PalletID] = @PalletID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Delete: " _
                & "Error deleting data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-array delete inside the caller's transaction. It builds the same AND-joined WHERE
    ''' as the other overloads, and an empty array deletes every row within the transaction.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblPallets]"

            Dim aclsWhereFields As New List(Of String)
            Dim sparam As SqlParameter
            For Each sparam In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & sparam.ParameterName)
                End If
                aclsWhereFields.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
            Next sparam
            If aclsWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aclsWhereFields.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Delete: " _
                & "Error deleting data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try
    End Sub

    Friend Shared Function ParamPalletID(intPalletID As Integer) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletID"
        sparam.SqlDbType = SqlDbType.Int
        sparam.Value = intPalletID

        Return sparam
    End Function

    Friend Shared Function ParamPalletDestinationID(intPalletDestinationID As Integer?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletDestinationID"
        sparam.SqlDbType = SqlDbType.Int
        If intPalletDestinationID Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = intPalletDestinationID
        End If

        Return sparam
    End Function

    Friend Shared Function ParamPalletFishSpeciesID(intPalletFishSpeciesID As Integer?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletFishSpeciesID"
        sparam.SqlDbType = SqlDbType.Int
        If intPalletFishSpeciesID Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = intPalletFishSpeciesID
        End If

        Return sparam
    End Function

    ''' <summary>
    ''' A Nothing string becomes DBNull.Value. Because DBNull is not a String, FillLike and
    ''' FillLikeSort test it with "=" rather than LIKE.
    ''' </summary>
    Friend Shared Function ParamPalletFishSpecies(strPalletFishSpecies As String) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletFishSpecies"
        sparam.SqlDbType = SqlDbType.NVarChar
        If strPalletFishSpecies Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = strPalletFishSpecies
        End If

        Return sparam
    End Function

    ''' <summary>
    ''' Builds a contains-style pattern for FillLike and FillLikeSort, treating the caller's text
    ''' literally. Passing Nothing throws a NullReferenceException from Replace.
    ''' </summary>
    Friend Shared Function LikeParamPalletFishSpecies(strPalletFishSpecies As String) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletFishSpecies"
        sparam.SqlDbType = SqlDbType.NVarChar
        ' '[' must be escaped first, because the later replacements add '[' characters that would
        ' otherwise be escaped again. For example, "cod_1%" becomes "%cod[_]1[%]%". That pattern
        ' matches any species text containing the literal characters cod_1%.
        sparam.Value = "%" & strPalletFishSpecies.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"

        Return sparam
    End Function

    Friend Shared Function ParamPalletProductID(intPalletProductID As Integer?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletProductID"
        sparam.SqlDbType = SqlDbType.Int
        If intPalletProductID Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = intPalletProductID
        End If

        Return sparam
    End Function

    ''' <summary>
    ''' Single maps to SQL real. As with the other nullable helpers, Nothing becomes NULL.
    ''' </summary>
    Friend Shared Function ParamPalletMinWeight(sngPalletMinWeight As Single?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletMinWeight"
        sparam.SqlDbType = SqlDbType.Real
        If sngPalletMinWeight Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = sngPalletMinWeight
        End If

        Return sparam
    End Function

    Friend Shared Function ParamPalletMaxWeight(sngPalletMaxWeight As Single?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletMaxWeight"
        sparam.SqlDbType = SqlDbType.Real
        If sngPalletMaxWeight Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = sngPalletMaxWeight
        End If

        Return sparam
    End Function

    ''' <summary>
    ''' Sent as datetime2 with the full .NET Date value, including its time part. A null argument
    ''' becomes NULL.
    ''' </summary>
    Friend Shared Function ParamPalletDate(dtPalletDate As Date?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletDate"
        sparam.SqlDbType = SqlDbType.DateTime2
        If dtPalletDate Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = dtPalletDate
        End If

        Return sparam
    End Function

    Friend Shared Function ParamPalletTime(dtPalletTime As Date?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletTime"
        sparam.SqlDbType = SqlDbType.DateTime2
        If dtPalletTime Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = dtPalletTime
        End If

        Return sparam
    End Function

    ''' <summary>
    ''' Boolean maps to bit, so True and False are sent as 1 and 0. Nothing is sent as NULL.
    ''' </summary>
    Friend Shared Function ParamPalletFinished(blnPalletFinished As Boolean?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletFinished"
        sparam.SqlDbType = SqlDbType.Bit
        If blnPalletFinished Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = blnPalletFinished
        End If

        Return sparam
    End Function

    Friend Shared Function ParamPalletStatus(intPalletStatus As Integer?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletStatus"
        sparam.SqlDbType = SqlDbType.Int
        If intPalletStatus Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = intPalletStatus
        End If

        Return sparam
    End Function

    Friend Shared Function ParamPalletSelect(blnPalletSelect As Boolean?) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@PalletSelect"
        sparam.SqlDbType = SqlDbType.Bit
        If blnPalletSelect Is Nothing Then
            sparam.Value = DBNull.Value
        Else
            sparam.Value = blnPalletSelect
        End If

        Return sparam
    End Function

    ''' <summary>
    ''' Typed as Timestamp (rowversion) for the [SSMA_TimeStamp] column, which the SELECT statements
    ''' above also return. The byte array is assigned as given, with no Nothing-to-DBNull mapping.
    ''' </summary>
    Friend Shared Function ParamSSMA_TimeStamp(abytSSMA_TimeStamp() As Byte) As SqlParameter
        Dim sparam As New SqlParameter
        sparam.ParameterName = "@SSMA_TimeStamp"
        sparam.SqlDbType = SqlDbType.Timestamp
        sparam.Value = abytSSMA_TimeStamp

        Return sparam
    End Function

    ''' <summary>
    ''' Returns one row per pallet, with all pallet columns plus a computed bit column Mixed that is
    ''' 1 when the pallet's bins hold more than one fish species. strFilter is inserted as SQL text
    ''' and the query runs on a connection opened here.
    ''' </summary>
    Friend Shared Function GetPalletListing(ByVal strFilter As String) As DataTable
        Dim dtDataTable As DataTable

        Try
            ' A single batch, so the temporary table #Mix exists only in this connection's
            ' session. The batch fills #Mix with one row per distinct (pallet, species) pair from
            ' tblBin, skipping bins whose BinPalletID is 0. The SELECT then counts those pairs per
            ' pallet: pallet 7 with bins of species 2 and 5 has two #Mix rows, so Mixed = 1, while
            ' a pallet with one species or no bins gets 0. strFilter sits between the LEFT JOIN
            ' and the GROUP BY, so it must be empty or a WHERE clause that may refer to tblPallets
            ' or tblBin columns. The GROUP BY folds the one-row-per-bin output of the LEFT JOIN
            ' back into one row per pallet.
            Dim strSQL = "CREATE TABLE #Mix (" & vbCrLf &
                         "                        PalletID int," & vbCrLf &
                         "                        FishSpeciesID int" & vbCrLf &
                         "                    );" & vbCrLf &
                         vbCrLf &
                         "                    INSERT INTO #Mix" & vbCrLf &
                         "                    SELECT tblBin.BinPalletID, tblBin.BinFishSpeciesID" & vbCrLf &
                         "                    FROM tblBin " & vbCrLf &
                         "                    WHERE tblBin.BinPalletID <> 0" & vbCrLf &
                         "                    GROUP BY tblBin.BinPalletID, tblBin.BinFishSpeciesID " & vbCrLf &
                         "                    ORDER BY tblBin.BinPalletID" & vbCrLf &
                         vbCrLf &
                         "                    SELECT tblPallets.PalletID, tblPallets.PalletDestinationID, " & vbCrLf &
                         "                    tblPallets.PalletFishSpeciesID, tblPallets.PalletFishSpecies, " & vbCrLf &
                         "                    tblPallets.PalletProductID, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, " & vbCrLf &
                         "                    tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished, " & vbCrLf &
                         "                    tblPallets.PalletStatus, tblPallets.PalletSelect, CAST(IIF((SELECT COUNT(*) FROM #Mix WHERE PalletID = tblPallets.PalletID) > 1, 1, 0) as bit) AS [Mixed]" & vbCrLf &
                         "                    FROM tblPallets " & vbCrLf &
                         "                    LEFT JOIN tblBin ON tblBin.BinPalletID = tblPallets.PalletID" & vbCrLf &
                         "                    " & strFilter & vbCrLf &
                         "                    GROUP BY tblPallets.PalletID, tblPallets.PalletDestinationID, " & vbCrLf &
                         "                    tblPallets.PalletFishSpeciesID, tblPallets.PalletFishSpecies, " & vbCrLf &
                         "                    tblPallets.PalletProductID, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, " & vbCrLf &
                         "                    tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished, " & vbCrLf &
                         "                    tblPallets.PalletStatus, tblPallets.PalletSelect" & vbCrLf &
                         vbCrLf &
                         "                    DROP TABLE #Mix"


            ' The batch leaves several result sets behind it, but only the final SELECT returns
            ' rows, and those are what the adapter loads.
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        dtDataTable = New DataTable
                        dtDataTable.TableName = "tblPallets"
                        ' The table is named "tblPallets" so that callers see it under the same
                        ' name the Fill methods use.
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConnection.Close()
            End Using

        Catch Ex As Exception
            ' Unlike the methods above, every exception here, including ThreadAbortException, is
            ' wrapped in an ApplicationException.
            Throw New ApplicationException("clsDbtblPallets.GetPalletListing: " &
            "Error retrieving data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try

        ' dtDataTable is assigned only inside the Try. Any failure leaves by the Throw above, so
        ' this return always hands back a filled table.
        Return dtDataTable
    End Function

    ''' <summary>
    ''' Returns pallets with their product description and destination name joined in. strWhere is
    ''' appended after the join as SQL text, so it must be empty or start with WHERE.
    ''' </summary>
    Friend Shared Function GetPalletSummarised(ByVal strWhere As String) As DataTable
        Dim dtDataTable As DataTable

        Try
            ' Both joins are inner joins. A pallet whose PalletProductID has no matching
            ' tblProduct row, or whose PalletDestinationID has no tblDestination row, including a
            ' NULL ID, is left out of the result.
            Dim strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletProductID, tblProduct.ProductDescription, " & vbCrLf &
                         "                        tblPallets.PalletDestinationID, tblDestination.DestinationName, tblPallets.PalletMinWeight, " & vbCrLf &
                         "                        tblPallets.PalletMaxWeight, tblPallets.PalletStatus, tblPallets.PalletFinished, PalletFishSpecies" & vbCrLf &
                         "                        FROM tblDestination " & vbCrLf &
                         "                        INNER JOIN (tblProduct " & vbCrLf &
                         "                        INNER JOIN tblPallets " & vbCrLf &
                         "                        ON tblProduct.ProductID = tblPallets.PalletProductID) " & vbCrLf &
                         "                        ON tblDestination.DestinationID = tblPallets.PalletDestinationID " & strWhere & ";"


            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        dtDataTable = New DataTable
                        ' The table keeps the default empty TableName. Callers find it by
                        ' reference or index, not by the name "tblPallets".
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConnection.Close()
            End Using

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetPalletSummarised: " &
            "Error retrieving data from table ""tblPallets"": " & Ex.Message, Ex)
        End Try

        Return dtDataTable
    End Function
End Class
