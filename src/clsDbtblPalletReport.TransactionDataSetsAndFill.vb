' Reads rows of tblPalletReport, in this class's fixed set of ten columns, into the strongly typed
' clsDstblPalletReport DataSet or into a DataSet the caller supplies. Filters come from
' SqlParameter objects: each name, minus its '@', is used as a column name, and the conditions are
' joined with AND. The Like variants compare String values with LIKE and all other values with =,
' and the Sort variants append the caller's ORDER BY text. The Get functions run on a connection
' and transaction the caller owns and return a new DataSet. The Fill subs open and close their own
' connection from g_strConnectionString and add rows to the DataSet passed in. Any failure other
' than a thread abort is rethrown as an ApplicationException that names the table and keeps the
' original as its inner exception.
Partial Friend NotInheritable Class clsDbtblPalletReport

#Region " Public Functions "

    ''' <summary>
    ''' Returns a sorted  strongly typed DataSet containing the records in the table
    ''' </summary>
    ''' <returns>strongly typed DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblPalletReport
        ' strOrderBy is joined into the SQL as text rather than bound as a parameter, so it must
        ' be a valid ORDER BY list such as "[fldPalletReportSpeciesID], [fldPalletReportMinSize]
        ' DESC". An empty string leaves a bare ORDER BY, which fails on execution and comes back
        ' wrapped by the handler below.
        Try
            ' Every query in this class selects the same ten columns in the same order, so each
            ' result table has the same shape whichever method produced it.
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport] ORDER BY " & strOrderBy
            ' The command is enlisted in stTransaction. SqlClient requires this to be the
            ' connection's pending transaction whenever one is open, and otherwise throws
            ' InvalidOperationException, so callers working inside a transaction must pass it
            ' here.
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dsDataSet As New clsDstblPalletReport
                    ' Fill opens scConnection itself if it is closed and closes it again
                    ' afterwards, but leaves an already open connection open. Rows go into the
                    ' table named tblPalletReport inside the typed DataSet.
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    ' Returning from inside the Using blocks still disposes the adapter and
                    ' command. The DataSet is disconnected and stays usable after they are gone.
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so the general handler below does not wrap it
            ' in an ApplicationException.
            Throw
        Catch exError As Exception
            ' Every other failure, including SQL errors from a bad strOrderBy, becomes an
            ' ApplicationException. Its message carries the original text, and its InnerException
            ' keeps the original exception and stack trace.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function
    ''' <summary>
    ''' Returns a strongly typed DataSet containing the records in the table where the columns meet the supplied parameter values
    ''' </summary>
    ''' <returns>strongly typed DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        ' The parameter objects supply both the values and the column names of the WHERE clause.
        ' With no parameters the query returns every row, the same result as GetRecord without
        ' parameters.
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            ' lstWhere gets one condition per parameter, in the order the caller passed them, and
            ' that order carries into the WHERE text.
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            ' Each parameter name must be '@' followed by an exact column name, because the column
            ' tested is taken from that name. For example, "@fldPalletReportProductID" becomes
            ' "[fldPalletReportProductID] = @fldPalletReportProductID".
            For Each aspParameter In aspParams
                ' This check throws inside the Try, so the caller receives it wrapped in a second
                ' ApplicationException from the handler below, with this message on the inner
                ' exception.
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' Trim strips '@' from both ends of the name, and the bracketed result is used as
                ' the column identifier without any check. A name that is not a column of
                ' tblPalletReport therefore fails only when SQL Server compiles the query.
                lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
            Next aspParameter
            ' Leaving out WHERE when the list is empty keeps the SQL valid for a call with no
            ' parameters.
            If lstWhere.Count > 0 Then
                ' For example, parameters @fldPalletReportSpeciesID and
                ' @fldPalletReportDestinationID give "WHERE [fldPalletReportSpeciesID] =
                ' @fldPalletReportSpeciesID AND [fldPalletReportDestinationID] =
                ' @fldPalletReportDestinationID", so a row must satisfy every parameter.
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The same SqlParameter objects are attached so the placeholders in the WHERE text
                ' receive their values. SqlClient rejects a parameter that already belongs to
                ' another command's collection, so pass new parameter objects on each call.
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dsDataSet As New clsDstblPalletReport
                    ' As in GetDataSetSort, Fill opens a closed connection for this call only.
                    ' When a transaction is passed, the connection must already be open.
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function
    ''' <summary>
    ''' Combines the equality filter of GetDataSet with a caller-supplied ordering. Parameter naming
    ''' and ORDER BY rules are the same as in those two functions.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            ' ORDER BY is appended after the optional WHERE, as SQL requires. The text is not
            ' checked, so an unknown column in strOrderBy fails only at execution.
            strSQL &= " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' A parameter whose Value is Nothing, rather than DBNull.Value, is sent by
                ' SqlClient as not supplied, and the query fails with that error, wrapped by the
                ' handler below.
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dsDataSet As New clsDstblPalletReport
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function
    ''' <summary>
    ''' Returns a strongly typed DataSet containing the records in the table where the columns match the supplied parameters values
    ''' </summary>
    ''' <returns>strongly typed DataSet</returns>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        ' Works like GetDataSet's filter, except that the comparison operator is chosen per
        ' parameter from the runtime type of its Value.
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' Only a Value that is a String selects LIKE; numbers, dates, DBNull and Nothing
                ' fall through to =. For example, @fldPalletReportProductID with Value "AB%" and
                ' @fldPalletReportSpeciesID with Value 3 give "[fldPalletReportProductID] LIKE
                ' @fldPalletReportProductID AND [fldPalletReportSpeciesID] =
                ' @fldPalletReportSpeciesID".
                If TypeOf aspParameter.Value Is String Then
                    ' No wildcards are added here, so for a partial match the caller must put % or
                    ' _ into the string value itself.
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParameter.ParameterName)
                Else
                    ' Keeping = for non-string values lets one call mix a text pattern with exact
                    ' numeric or date filters.
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
                End If
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dsDataSet As New clsDstblPalletReport
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function
    ''' <summary>
    ''' Builds the filter exactly as GetDataSetLike does, then appends strOrderBy as GetDataSetSort
    ''' does.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                If TypeOf aspParameter.Value Is String Then
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParameter.ParameterName)
                Else
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
                End If
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            ' For example, strOrderBy "[fldPalletReportMinSize], [fldPalletReportMaxSize]" with
            ' one string parameter @fldPalletReportProductID ends the SQL with "WHERE
            ' [fldPalletReportProductID] LIKE @fldPalletReportProductID ORDER BY
            ' [fldPalletReportMinSize], [fldPalletReportMaxSize]".
            strSQL &= " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dsDataSet As New clsDstblPalletReport
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function
    ''' <summary>
    ''' Returns a strongly typed DataSet containing the records in the table
    ''' </summary>
    ''' <returns>strongly typed DataSet</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblPalletReport
        ' Selects every row of the table with no filter, so the result equals GetDataSet called
        ' without parameters.
        Try
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dsDataSet As New clsDstblPalletReport
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function
    ''' <summary>
    ''' Returns a strongly typed DataSet containing the records in the table that match the conditions of the supplied parameter values
    ''' </summary>
    ''' <returns>strongly typed DataSet</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        ' Builds the same AND-joined equality filter as GetDataSet. Nothing limits the row count,
        ' so the returned table can hold zero, one or many rows.
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    ' A new typed DataSet is created on each call, so results from separate calls
                    ' never share rows.
                    Dim dsDataSet As New clsDstblPalletReport
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function
    ''' <summary>
    ''' Returns a strongly typed DataSet containing the records in the table that match the supplied parameter values
    ''' </summary>
    ''' <returns>strongly typed DataSet</returns>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        ' Uses the same operator choice as GetDataSetLike: LIKE for String values and = for the
        ' rest, all joined with AND.
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' An empty string value under LIKE does not match every row; pass "%" to accept
                ' any text in that column.
                If TypeOf aspParameter.Value Is String Then
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParameter.ParameterName)
                Else
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
                End If
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dsDataSet As New clsDstblPalletReport
                    adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Function

#End Region

#Region " Public Methods Depreciated "

    ''' <summary>
    ''' Fills the caller's DataSet with every row, using its own connection opened from
    ''' g_strConnectionString, so the read runs outside any transaction the caller holds.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        Try
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            ' The connection is created and opened here, and the Using block disposes of it even
            ' when Fill throws.
            Using cnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, cnConnection)
                    Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                        ' Rows are added to the caller's table named tblPalletReport, which Fill
                        ' creates if the DataSet lacks it. Existing rows stay; when the table has
                        ' a primary key, a fetched row with a matching key updates the existing
                        ' row instead of adding a duplicate.
                        adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Unfiltered read like Fill, ordered by strOrderBy, which is placed after ORDER BY without any
    ''' check.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        Try
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport] ORDER BY " & strOrderBy
            Using cnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, cnConnection)
                    Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                        ' Newly added rows follow the query order after any rows already in the
                        ' table, so the ordering shows only among the rows this call adds.
                        adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the supplied DataSet with records from the table, where the columns match the values in the parameters array.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to add records to</param>
    ''' <param name="aspParams">SQL parameters to apply</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Builds the same equality WHERE clause as GetDataSet, but runs it on its own connection
        ' and adds the rows to the caller's DataSet.
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
            Next aspParameter
            ' With an empty parameter array the SQL is the plain SELECT, so every row of the table
            ' is added.
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            Using cnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the equality filter from the parameterised Fill, then appends strOrderBy after the
    ''' WHERE.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            ' With no parameters the SQL becomes the plain SELECT followed by ORDER BY, the same
            ' as FillSort without parameters.
            strSQL &= " ORDER BY " & strOrderBy
            Using cnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the supplied DataSet with records from the table, where the columns match the values in the parameters array.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to add records to</param>
    ''' <param name="aspParams">SQL parameters to apply</param>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' String-valued parameters compare with LIKE and all others with =, as in GetDataSetLike,
        ' and the rows are added to the caller's DataSet on a private connection.
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                If TypeOf aspParameter.Value Is String Then
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParameter.ParameterName)
                Else
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
                End If
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            Using cnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' SqlClient matches these parameters to the placeholders by name, so the order
                    ' in which they are added does not matter.
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' The most general variant: a LIKE-or-equality filter, the caller's ordering, a connection of
    ''' its own, and rows added to the caller's DataSet.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParameter As SqlClient.SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strWhere As String

            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"
            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                If TypeOf aspParameter.Value Is String Then
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParameter.ParameterName)
                Else
                    lstWhere.Add("[" & aspParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParameter.ParameterName)
                End If
            Next aspParameter
            If lstWhere.Count > 0 Then
                strWhere = String.Join(" AND ", lstWhere.ToArray())
                strSQL &= " WHERE " & strWhere
            End If
            ' The ORDER BY is appended after the WHERE has been built, so it applies after
            ' filtering, whether or not any parameters were passed.
            strSQL &= " ORDER BY " & strOrderBy
            Using cnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                        ' As in the other Fill subs, rows already in the caller's table are kept
                        ' and the new rows are appended or merged by primary key.
                        adpAdapter.Fill(dsDataSet, "tblPalletReport")
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & exError.Message, exError)
        End Try
    End Sub

#End Region

End Class
