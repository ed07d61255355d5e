' Reads rows of tblBinDetails into DataSets through SqlClient. Every method selects the same seven
' columns and loads them into a DataSet table named "tblBinDetails". The overloads differ in three
' ways. The filter can come from caller SqlParameters (equality, or LIKE for string values), from
' three fixed integer keys, or be absent. An ORDER BY text may be appended. The method either
' opens its own connection from mdlDeclaration.g_strConnectionString or runs on a connection, and
' for GetRecord/GetRecordLike a transaction, that the caller supplies. Parameter-driven overloads
' use each parameter name, minus its '@', as the column it filters, so those names must match real
' columns.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBinDetails


    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            ' The same seven-column list appears in every method of this class; keep them in step
            ' so each overload fills "tblBinDetails" with the same columns.
            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' Each parameter becomes one condition, its name serving as both column name and
            ' placeholder. A name without the leading '@' throws here; because the throw is inside
            ' Try, the caller receives it wrapped, e.g. "clsDbtblBinDetails.GetRecord: Error
            ' retrieving data from table "tblBinDetails": Parameter name missing leading '@'.
            ' Parameter: BinDetailsID".
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name, so "@BinDetailsDate" gives
                ' "[BinDetailsDate] = @BinDetailsDate". The stripped name must be a column of
                ' tblBinDetails, or the server rejects the query when Fill runs.
                astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
            Next

            ' Zero parameters leave the query without a WHERE clause, so every row is loaded. Two
            ' parameters give "WHERE [A] = @A AND [B] = @B", so a row must match all of them.
            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            ' Passing stTransaction enlists the command in the caller's transaction, so it sees
            ' that transaction's own uncommitted changes. SqlClient will not run a command without
            ' it on a connection that has a pending local transaction.
            Using scmdCommand As New SqlCommand(strSqlString, scConnection, stTransaction)
                ' The caller's own SqlParameter instances are attached here, supplying values for
                ' the placeholders written into the WHERE clause above.
                scmdCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    ' The return variable is assigned before Fill so the adapter loads rows
                    ' straight into the object this function returns. If Fill throws, the catch
                    ' below raises an exception instead of returning it.
                    GetRecord = New clsDstblBinDetails
                    sdaDataAdapter.Fill(GetRecord, "tblBinDetails")
                End Using
            End Using

        Catch exError As Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged rather than wrapped, so they keep their own
            ' type as they propagate.
            Throw

        Catch exError As Exception
            ' Every other failure, including the '@' check above and SQL errors from the server,
            ' becomes an ApplicationException. Its message is prefixed with method and table
            ' names, and its InnerException keeps the original.
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Function


    ''' <summary>
    ''' Works like GetRecord except that string-valued parameters compare with LIKE, so the caller
    ''' puts any SQL wildcards in the value itself. For example, a String value "%5" matches column
    ''' values ending in 5, while a value with no wildcard characters matches only the same text.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' The choice follows the runtime type of Value: a String gives LIKE, while
                ' numbers, dates, Nothing or DBNull take the '=' branch. An Integer 7 for
                ' @BinDetailsBoatID yields "[BinDetailsBoatID] = @BinDetailsBoatID", whereas the
                ' String "1%" under the same name yields "[BinDetailsBoatID] LIKE
                ' @BinDetailsBoatID".
                If TypeOf spParameter.Value Is String Then
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] LIKE " & spParameter.ParameterName)
                Else
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
                End If
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            ' The transaction is passed for the same reason as in GetRecord; without it a
            ' connection with a pending transaction rejects the command.
            Using scmdCommand As New SqlCommand(strSqlString, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    ' Assigned before Fill so rows land directly in the returned object.
                    GetRecordLike = New clsDstblBinDetails
                    sdaDataAdapter.Fill(GetRecordLike, "tblBinDetails")
                End Using
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Loads the whole table into dsDataSet using a connection of its own. Fill appends to a
    ''' "tblBinDetails" table already in dsDataSet, or creates it if absent. Calling twice on one
    ''' DataSet therefore adds the rows again, unless that table has a primary key, in which case
    ''' rows with matching keys are refreshed instead.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)

        Try

            Dim strSqlString As String

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' The connection lives only for this call. The Using block disposes of it even when
            ' Fill throws, and disposal also closes it, so the explicit Close below matters only
            ' on the success path.
            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                ' Opened explicitly so the adapter runs on an already open connection rather than
                ' opening and closing it itself.
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using

                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Loads the whole table ordered by strOrderBy, which is appended to the SQL text as given
    ''' rather than bound as a parameter. It must therefore be a valid ORDER BY list such as
    ''' "[BinDetailsDate] DESC, [BinDetailsID]"; an invalid value makes the server reject the query,
    ''' and the error reaches the caller as the wrapped ApplicationException.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)

        Try

            Dim strSqlString As String

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails] " & _
                "ORDER BY " & strOrderBy

            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using

                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the equality filter from aspParams exactly as GetRecord does, but runs on a private
    ''' connection and fills the caller's DataSet instead of returning a new one.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' As in every parameter overload, this throw happens before any connection is
                    ' opened, so a bad name costs no round trip to the server.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)
                    ' Parameters are attached after the WHERE text is final. Every placeholder
                    ' written above has a matching parameter here because both come from the same
                    ' array.
                    scmdCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using
                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Combines the parameter equality filter with caller-supplied ordering on a private
    ''' connection.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            ' Appended only after the WHERE decision, because SQL requires ORDER BY to follow
            ' WHERE. With no parameters the text reads "FROM [tblBinDetails] ORDER BY ...", and
            ' with one it reads "... WHERE [X] = @X ORDER BY ...".
            strSqlString += " ORDER BY " & strOrderBy
            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)
                    scmdCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using
                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Applies GetRecordLike's rule of LIKE for strings and '=' otherwise, but on a private
    ''' connection and into the caller's DataSet.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Mixed parameter types are allowed: one String and one Integer parameter give
                ' "WHERE [A] LIKE @A AND [B] = @B".
                If TypeOf spParameter.Value Is String Then
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] LIKE " & spParameter.ParameterName)
                Else
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
                End If
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)
                    scmdCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using
                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Combines the pattern filter with caller-supplied ordering, using a private connection.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] LIKE " & spParameter.ParameterName)
                Else
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
                End If
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            ' The ORDER BY text goes verbatim after the LIKE/equality conditions, so it carries
            ' the same validity requirement as in FillSort.
            strSqlString += " ORDER BY " & strOrderBy
            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)
                    scmdCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using
                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Fetches rows matching all three key values at once, using a fixed WHERE clause instead of
    ''' one built from parameters. The integers bind by position in the argument list, so (5, 7, 2)
    ''' requires BinDetailsID 5, BinDetailsBoatID 7 and BinDetailsFishSpeciesID 2; swapping
    ''' arguments filters different columns without any error.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer)

        Try

            Dim strSqlString As String

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)
                    ' AddWithValue infers the SQL type from the Integer argument, so each
                    ' placeholder is sent as an int.
                    scmdCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    scmdCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    scmdCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using

                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Applies the same fixed three-key filter with strOrderBy placed after the WHERE clause. The
    ''' ordering only changes the result when several rows share all three values.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer)

        Try

            Dim strSqlString As String

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID " & _
                "ORDER BY " & strOrderBy

            Using scnConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scnConnection.Open()

                Using scmdCommand As New SqlCommand(strSqlString, scnConnection)
                    ' The names bound here must match the three placeholders spelled out in the
                    ' WHERE text above; a mismatch makes the server report an undeclared variable.
                    scmdCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    scmdCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    scmdCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                    End Using

                End Using

                scnConnection.Close()
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Loads the whole table on a connection the caller owns, so it is neither opened nor disposed
    ''' here. SqlDataAdapter.Fill opens a closed connection for the duration of the call and closes
    ''' it again, but leaves an already open one open. No transaction is set on the command, so this
    ''' fails on a connection with a pending local transaction.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)

        Try

            Dim strSqlString As String

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            Using scmdCommand As New SqlCommand(strSqlString, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Loads the whole table with ordering, on the caller's connection. The same rules for
    ''' strOrderBy apply as in the other sort overloads.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)

        Try

            Dim strSqlString As String

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails] " & _
                "ORDER BY " & strOrderBy

            Using scmdCommand As New SqlCommand(strSqlString, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using
            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Applies the equality filter from aspParams on the caller's connection. It differs from
    ''' GetRecord in taking the target DataSet from the caller and setting no transaction.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            Using scmdCommand As New SqlCommand(strSqlString, scConnection)
                ' The parameters are attached to a command that is disposed at End Using, so the
                ' caller can inspect them afterwards but builds its own for the next query.
                scmdCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Applies the parameter equality filter and then ordering, running on the caller's connection
    ''' without a transaction.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            ' Added after WHERE for the same SQL-ordering reason as in the private-connection
            ' version.
            strSqlString += " ORDER BY " & strOrderBy
            Using scmdCommand As New SqlCommand(strSqlString, scConnection)
                scmdCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub

    ''' <summary>
    ''' Applies the LIKE-for-strings filter on the caller's connection, filling the caller's DataSet
    ''' and setting no transaction.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strSqlString As String
            Dim spParameter As SqlParameter
            Dim astrParamConditions As New List(Of String)

            strSqlString = "SELECT " & _
                "[BinDetailsID], " & _
                "[BinDetailsBoatID], " & _
                "[BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], " & _
                "[BinDetailsBoatWeight], " & _
                "[BinDetailsDate], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' As in GetRecordLike, only a String value switches to LIKE; a Nothing or DBNull
                ' value falls to '='.
                If TypeOf spParameter.Value Is String Then
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] LIKE " & spParameter.ParameterName)
                Else
                    astrParamConditions.Add("[" & spParameter.ParameterName.Trim(CChar("@")) & "] = " & spParameter.ParameterName)
                End If
            Next

            If astrParamConditions.Count > 0 Then
                strSqlString += " WHERE " & Join(astrParamConditions.ToArray, " AND ")
            End If

            Using scmdCommand As New SqlCommand(strSqlString, scConnection)
                scmdCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            ' Wraps the failure the same way as the other methods, keeping the original exception
            ' as InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & exError.Message, exError)

        End Try

    End Sub


End Class
