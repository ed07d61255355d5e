Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblBinDetails

#Region "Select"

    ' Columns of table "tblBinDetails" that a sort expression may name.
    Private Shared ReadOnly s_astrSortColumns As String() = {"BinDetailsID", "BinDetailsBoatID", "BinDetailsFishSpeciesID", _
        "BinDetailsBoatCount", "BinDetailsBoatWeight", "BinDetailsDate", "SSMA_TimeStamp"}

    ''' <summary>
    ''' Return the sort expression after checking that each item names a column of table "tblBinDetails",
    ''' optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String
        ' Each comma-separated item must be a column name, optionally qualified by the table name,
        ' optionally followed by a direction. For example "[tblBinDetails].[BinDetailsDate] DESC,
        ' BinDetailsID" passes, while "" and "BinDetailsID," fail because they contain an empty
        ' item. A Nothing sort string fails on Split with a NullReferenceException. Callers run
        ' this inside their Try blocks, so every failure reaches them as an ApplicationException.
        For Each strItem As String In strOrderBy.Split(","c)
            Dim astrParts As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, _
                StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts means an empty or blank item. More than two parts means extra words after
            ' the direction.
            If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If

            Dim astrNames As String() = astrParts(0).Split("."c)
            ' Only one qualifier is allowed, and it must be the table name.
            ' "dbo.tblBinDetails.BinDetailsDate" has three names and is rejected.
            If astrNames.Length > 2 OrElse (astrNames.Length = 2 AndAlso _
                    Not String.Equals(Unbracket(astrNames(0)), "tblBinDetails", StringComparison.OrdinalIgnoreCase)) Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If

            ' Brackets are stripped before the lookup and case is ignored, so "[binDetailsDate]"
            ' matches "BinDetailsDate".
            Dim strColumn As String = Unbracket(astrNames(astrNames.Length - 1))
            If Not Array.Exists(s_astrSortColumns, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase)) Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If

            ' Any second word other than ASC or DESC, in any letter case, is rejected.
            If astrParts.Length = 2 AndAlso _
                    Not String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) AndAlso _
                    Not String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
        Next strItem

        ' The input is returned unchanged, so brackets, the table qualifier and the caller's
        ' spacing reach the ORDER BY clause as written. Only the checks above decide what is
        ' accepted.
        Return strOrderBy
    End Function

    Private Shared Function Unbracket(ByVal strName As String) As String
        ' The length check leaves "[]" as it is, so it matches no column. "[BinDetailsID]" becomes
        ' "BinDetailsID". Only one outer pair of brackets is removed.
        If strName.Length > 2 AndAlso strName.StartsWith("[") AndAlso strName.EndsWith("]") Then
            Return strName.Substring(1, strName.Length - 2)
        End If
        Return strName
    End Function

    ''' <summary>
    ''' Fill a dataset with data from table "tblBinDetails".
    ''' </summary>
    ''' <param name="dsDataSet">Dataset that receives the data from table "tblBinDetails".</param>
    ''' <returns>Nothing.</returns>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams As SqlParameter())
        ' Same filtering as the transaction overload of FillLikeSort but with no transaction
        ' attached, so scConnection must not have a pending local transaction.
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' Examine the parameters.
            For Each spParameter In aspParams
                ' Does parameter lack the "@" prefix?
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Yes. Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' String values become LIKE patterns, so SQL wildcards in the value apply: "%5"
                ' matches text ending in 5, and a value without wildcards acts as a plain
                ' comparison. Any other value, including the Integer values from the Param
                ' helpers, gets an equals criterion.
                If TypeOf spParameter.Value Is String Then
                    ' Has string value.
                    ' Add a LIKE criterion.
                    lstrCriteria.Add("[" & spParameter.ParameterName.Trim( _
                    New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Otherwise.
                    ' Add an equals (=) criterion.
                    lstrCriteria.Add("[" & spParameter.ParameterName.Trim( _
                    New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            ' With no parameters no WHERE clause is added, so every row is read.
            If lstrCriteria.Count > 0 Then
                ' Add WHERE clause to SQL statement.
                strSelectCmd = strSelectCmd & " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' Add ORDER BY clause to SQL statement
            strSelectCmd = strSelectCmd & " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection)

                ' Apply parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' SqlDataAdapter.Fill opens a closed connection and closes it afterwards, but
                ' leaves an already open connection open. Rows go into the data set table named
                ' "tblBinDetails". If that table has a primary key, rows with the same key are
                ' refreshed; otherwise repeated calls add the rows again.
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the rows whose three ID columns all equal the given values. No transaction is
    ''' attached, so the call fails if scConnection has a pending local transaction. The overload
    ''' that takes stTransaction covers that case.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
            ByVal scConnection As SqlConnection, _
            ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer)
        ' The ThreadAbortException handler comes first, so an abort is rethrown as is and never
        ' wrapped. Every other failure is wrapped in an ApplicationException with the original as
        ' inner exception.
        Try
            Dim strSelectCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection)

                ' Apply parameters.
                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Same filter as Fill with the three IDs, sorted. The sort is checked while the statement
    ''' string is built, so a rejected sort throws before any command exists.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer)
        Try
            Dim strSelectCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID" & _
                " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection)

                ' Apply parameters.
                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every row of the table inside the caller's transaction. stTransaction must belong to
    ''' scConnection. That connection is already open, so Fill leaves it open.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction)
        Try
            Dim strSelectCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every row in the caller's transaction, sorted by a checked expression.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction)
        Try
            Dim strSelectCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]" & _
                " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Reads rows with one equals criterion per parameter, string values included, unlike FillLike.
    ''' Each parameter is added to this command's collection, and a SqlParameter can belong to only
    ''' one collection at a time. Callers therefore pass new parameter objects on each call, such as
    ''' those from the Param helpers.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' Examine the parameters.
            For Each spParameter In aspParams
                ' Does parameter lack the "@" prefix?
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Yes. Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add an equals (=) criterion.
                lstrCriteria.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next spParameter

            ' The column name is the parameter name with "@" trimmed from both ends, so
            ' "@BinDetailsBoatID" filters on "[BinDetailsBoatID]". A name that is not a column
            ' makes the query fail on the server. A DBNull value gives "= NULL", which matches no
            ' rows with ANSI_NULLS on.
            If lstrCriteria.Count > 0 Then
                ' Add WHERE clause to SQL statement.
                strSelectCmd &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                ' Apply parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Equals criteria for every parameter, then the checked sort. Parameter names are checked
    ''' first, so a bad name is reported before a bad sort.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' Examine the parameters.
            For Each spParameter In aspParams
                ' Does parameter lack the "@" prefix?
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Yes. Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add an equals (=) criterion.
                lstrCriteria.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next spParameter

            If lstrCriteria.Count > 0 Then
                ' Add WHERE clause to SQL statement.
                strSelectCmd = strSelectCmd & " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' Add ORDER BY clause to SQL statement.
            strSelectCmd = strSelectCmd & " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                ' Apply parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Within the caller's transaction, string values are matched with LIKE and all others with
    ''' equals.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' Examine the parameters.
            For Each spParameter In aspParams
                ' Does parameter lack the "@" prefix?
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Yes. Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    ' Has string value.
                    ' Add a LIKE criterion.
                    lstrCriteria.Add("[" & spParameter.ParameterName.Trim( _
                    New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Otherwise.
                    ' Add an equals (=) criterion.
                    lstrCriteria.Add("[" & spParameter.ParameterName.Trim( _
                    New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            If lstrCriteria.Count > 0 Then
                ' Add WHERE clause to SQL statement.
                strSelectCmd = strSelectCmd & " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                ' Apply parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Same filter as FillLike, sorted. The sort string is checked only after every parameter name
    ''' passes.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails]"

            ' Examine the parameters.
            For Each spParameter In aspParams
                ' Does parameter lack the "@" prefix?
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Yes. Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    ' Has string value.
                    ' Add a LIKE criterion.
                    lstrCriteria.Add("[" & spParameter.ParameterName.Trim( _
                    New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Otherwise.
                    ' Add an equals (=) criterion.
                    lstrCriteria.Add("[" & spParameter.ParameterName.Trim( _
                    New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            If lstrCriteria.Count > 0 Then
                ' Add WHERE clause to SQL statement.
                strSelectCmd = strSelectCmd & " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' Add ORDER BY clause to SQL statement.
            strSelectCmd = strSelectCmd & " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                ' Apply parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Reads, within the caller's transaction, the rows matching all three IDs. When no row
    ''' matches, nothing is added to the data set.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer)
        Try
            Dim strSelectCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strSelectCmd = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], " & _
                "[BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] " & _
                "FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                ' Apply parameters.
                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Execute the command.
                    sdaAdapter.Fill(dsDataSet, "tblBinDetails")
                End Using 'sdaAdapter
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Fill: Error retrieving data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

#End Region  ' Select

#Region "Delete"

    ''' <summary>
    ''' Deletes the rows whose three ID columns all equal the given values, on a new connection from
    ''' g_strConnectionString. That connection is separate, so this delete cannot take part in a
    ''' transaction held by the caller. When no row matches nothing happens, because the
    ''' affected-row count is discarded.
    ''' </summary>
    Friend Shared Sub Delete( _
            ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
             ByVal intBinDetailsFishSpeciesID As Integer)
        Try
            Dim strDeleteCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strDeleteCmd = "DELETE FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            ' Instantiate SqlConnection object.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Instantiate SqlCommand object.
                Using scCommand As New SqlCommand(strDeleteCmd, scConnection)

                    ' Apply parameters.
                    scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                    ' Execute the command.
                    scCommand.ExecuteNonQuery()
                End Using 'scCommand

                ' Close the connection.
                scConnection.Close()
            End Using 'scConnection
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Delete: Error deleting data from table ""tblBinDetails"": " & _
                    Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes rows of table "tblBinDetails" on a new connection, with one equals criterion per
    ''' parameter. With no parameters the statement has no WHERE clause and removes every row in the
    ''' table. The connection is opened before the parameter names are checked, and the Using block
    ''' closes it again when a name is rejected.
    ''' </summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strDeleteCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strDeleteCmd = "DELETE FROM [tblBinDetails]"

            ' Instantiate SqlConnection object.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Examine the parameters.
                For Each spParameter In aspParams
                    ' Does parameter lack the "@" prefix?
                    If Not spParameter.ParameterName.StartsWith("@") Then
                        ' Yes. Throw an exception.
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If

                    ' Add an equals (=) criterion.
                    lstrCriteria.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                Next spParameter

                If lstrCriteria.Count > 0 Then
                    ' Add WHERE clause to SQL statement.
                    strDeleteCmd = strDeleteCmd & " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
                End If

                ' Instantiate SqlCommand object.
                Using scCommand As New SqlCommand(strDeleteCmd, scConnection)

                    ' Apply parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Execute the command.
                    scCommand.ExecuteNonQuery()
                End Using 'scCommand

                ' Close the connection.
                scConnection.Close()
            End Using 'scConnection
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Delete: Error deleting data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' ExecuteNonQuery does not open the connection, unlike the adapter in the Fill methods, so
    ''' scConnection must already be open. With a pending local transaction on it, use the overload
    ''' that takes stTransaction.
    ''' </summary>
    Friend Shared Sub Delete( _
            ByVal scConnection As SqlConnection, _
                ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer)
        Try
            Dim strDeleteCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strDeleteCmd = "DELETE FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strDeleteCmd, scConnection)

                ' Apply parameters.
                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                ' Execute the command.
                scCommand.ExecuteNonQuery()
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Delete: Error deleting data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes on the caller's connection with one equals criterion per parameter. With no
    ''' parameters every row in the table is deleted. ExecuteNonQuery does not open the connection,
    ''' so scConnection must already be open.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strDeleteCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strDeleteCmd = "DELETE FROM [tblBinDetails]"

            ' Examine the parameters.
            For Each spParameter In aspParams
                ' Does parameter lack the "@" prefix?
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Yes. Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add an equals (=) criterion.
                lstrCriteria.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next spParameter

            If lstrCriteria.Count > 0 Then
                ' Add WHERE clause to SQL statement.
                strDeleteCmd &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strDeleteCmd, scConnection)

                ' Apply parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Execute the command.
                scCommand.ExecuteNonQuery()
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Delete: Error deleting data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes within the caller's transaction, so a rollback by the caller restores the rows. A
    ''' key with no matching row is not an error.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal intBinDetailsID As Integer, _
                    ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer)
        Try
            Dim strDeleteCmd As String

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strDeleteCmd = "DELETE FROM [tblBinDetails] " & _
                "WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strDeleteCmd, scConnection, stTransaction)

                ' Apply parameters.
                scCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                ' Execute the command.
                scCommand.ExecuteNonQuery()
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Delete: Error deleting data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes within the caller's transaction with one equals criterion per parameter. With no
    ''' parameters every row in the table is deleted, and a rollback by the caller undoes it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strDeleteCmd As String
            Dim spParameter As SqlParameter
            Dim lstrCriteria As New List(Of String)

            ' Delimit field name with "[ ]" brackets since name may contain spaces, etc.
            strDeleteCmd = "DELETE FROM [tblBinDetails]"

            ' Examine the parameters.
            For Each spParameter In aspParams
                ' Does parameter lack the "@" prefix?
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Yes. Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add an equals (=) criterion.
                lstrCriteria.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next spParameter

            If lstrCriteria.Count > 0 Then
                ' Add WHERE clause to SQL statement.
                strDeleteCmd &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' Instantiate SqlCommand object.
            Using scCommand As New SqlCommand(strDeleteCmd, scConnection, stTransaction)

                ' Apply parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Execute the command.
                scCommand.ExecuteNonQuery()
            End Using 'scCommand
        Catch Exception As ThreadAbortException

            ' No action. Rethrow.
            Throw

        Catch Exception As Exception

            ' Error. Throw an ApplicationException containing the original error message.
            Throw New ApplicationException("clsDbtblBinDetails.Delete: Error deleting data from table ""tblBinDetails"": " & _
                            Exception.Message, Exception)
        End Try
    End Sub

#End Region  ' Delete

#Region "Parameter helper functions"

    Friend Shared Function ParamBinDetailsID(ByVal intBinDetailsID As Integer) As SqlParameter
        Return New SqlParameter With {.ParameterName = "@BinDetailsID", .SqlDbType = SqlDbType.Int, .Value = intBinDetailsID}
    End Function

    Friend Shared Function ParamBinDetailsBoatID(ByVal intBinDetailsBoatID As Integer) As SqlParameter
        Return New SqlParameter With {.ParameterName = "@BinDetailsBoatID", .SqlDbType = SqlDbType.Int, .Value = intBinDetailsBoatID}
    End Function

    Friend Shared Function ParamBinDetailsFishSpeciesID(ByVal intBinDetailsFishSpeciesID As Integer) As SqlParameter
        Return New SqlParameter With {.ParameterName = "@BinDetailsFishSpeciesID", .SqlDbType = SqlDbType.Int, .Value = intBinDetailsFishSpeciesID}
    End Function

    Friend Shared Function ParamBinDetailsBoatCount(ByVal intBinDetailsBoatCount As Nullable(Of Integer)) As SqlParameter
        Dim spParameter As New SqlParameter
        spParameter.ParameterName = "@BinDetailsBoatCount"
        spParameter.SqlDbType = SqlDbType.Int

        ' A parameter whose Value is Nothing counts as not supplied and the command fails, so
        ' Nothing is sent as DBNull to mean SQL NULL. As a filter it gives "=
        ' @BinDetailsBoatCount" with NULL, which matches no rows with ANSI_NULLS on.
        If intBinDetailsBoatCount Is Nothing Then
            spParameter.Value = DBNull.Value
        Else
            spParameter.Value = intBinDetailsBoatCount
        End If

        Return spParameter
    End Function

#End Region  ' Parameter helper functions

End Class
