' Loads rows of the tblBin table into a caller's DataSet, always into a DataTable named "tblBin"
' and always with the same fixed list of 24 columns. Each method builds a SELECT string,
' optionally adds a WHERE clause, either from a BinID value or from the names of the SqlParameter
' objects passed in, optionally appends an ORDER BY text, and hands the command to a
' SqlDataAdapter. Overloads without a SqlConnection argument open and close their own connection
' from g_strConnectionString, while the others run on the connection the caller supplies. Every
' method rethrows a thread abort unchanged and wraps any other failure in an ApplicationException
' that keeps the original as InnerException.
Partial Friend NotInheritable Class clsDbtblBin

#Region " FillSort Methods "

    ''' <summary>
    ''' Fills the DataSet with every row of tblBin, sorted by strOrderBy and with no filter. A call
    ''' FillSort(ds, "[BinDate]") binds here rather than to the ParamArray overload, because Visual
    ''' Basic prefers the candidate that needs no ParamArray expansion.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                    ByVal strOrderBy As String)
        Try
            Dim strSelectCommand As String
            ' strOrderBy is appended as SQL text, not as a parameter, so it must be a valid sort
            ' list such as "[BinDate] DESC, [BinTime]"; an empty string leaves a dangling ORDER BY
            ' and the query fails.
            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] ORDER BY " & _
                    strOrderBy

            ' Open connection.
            Using oscConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened explicitly here, so the adapter's Fill finds it open
                ' and leaves it open until the Close below.
                oscConnection.Open()

                ' Create SqlCommand to select data from SQL table.
                Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, oscConnection)

                    ' Create data adapter.
                    Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                        ' Fill data set.
                        osdaAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                ' Close returns the connection to the pool on the normal path; if Fill throws
                ' first, leaving the Using block still disposes and closes it.
                oscConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            ' A thread abort is rethrown as-is so outer handlers see the abort itself rather than
            ' an ApplicationException wrapper around it.
            Throw
        Catch ex As Exception
            ' The message gets a fixed prefix and the original exception is kept as
            ' InnerException, so callers can still inspect the SqlException that caused it.
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillSort


    ''' <summary>
    ''' Fills the DataSet with rows where every given parameter matches its column exactly. Calling
    ''' Fill(ds) with no parameters leaves the array empty, adds no WHERE clause, and loads the
    ''' whole table. Rows are appended to any already in the "tblBin" DataTable, so repeated calls
    ''' can duplicate rows unless that table has a primary key.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() _
            As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            ' Passing Nothing explicitly instead of parameters makes this loop throw a
            ' NullReferenceException, which the catch below wraps like any other error.
            For Each spParam In aspParams
                ' The column name is taken from the parameter name, so a name without the leading
                ' '@' is rejected before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                ' Trim removes '@' from both ends, so "@BinSheetID" becomes the condition
                ' "[BinSheetID] = @BinSheetID"; parameter names must therefore equal real column
                ' names of tblBin.
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                        spParam.ParameterName)
            Next
            ' With two parameters "@BinSheetID" and "@BinMix" this appends " WHERE [BinSheetID] =
            ' @BinSheetID AND [BinMix] = @BinMix"; with none, the SELECT stays unfiltered.
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' Open connection.
            Using oscConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oscConnection.Open()

                ' Create SqlCommand to select data from SQL table.
                Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, oscConnection)
                    ' The caller's own SqlParameter objects join this command's collection, so
                    ' callers should pass new parameter objects on each call, since the library
                    ' refuses a parameter that already belongs to another command's collection.
                    oscCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                        ' Fill data set.
                        osdaAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                oscConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' Fill


    ''' <summary>
    ''' Same exact-match filtering as the ParamArray Fill, followed by sorting; the WHERE clause
    ''' must be built before ORDER BY is appended, because SQL requires that order.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                    ByVal strOrderBy As String, ByVal ParamArray aspParams() _
                                    As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                        spParam.ParameterName)
            Next
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If
            ' The sort text is appended after any WHERE clause, so for one parameter "@BinBoatID"
            ' and strOrderBy "[BinDate]" the tail reads " WHERE [BinBoatID] = @BinBoatID ORDER BY
            ' [BinDate]".
            strSelectCommand &= " ORDER BY " & strOrderBy

            ' Open connection.
            Using oscConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oscConnection.Open()

                ' Create SqlCommand to select data from SQL table.
                Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, oscConnection)
                    oscCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                        ' Fill data set.
                        osdaAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                oscConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillSort


#End Region
 
#Region " FillLike Method "

    ''' <summary>
    ''' Like the ParamArray Fill, but string-valued parameters are matched with LIKE, so the caller
    ''' puts any wildcards in the value itself, e.g. "%cod%"; a string without % or _ behaves much
    ''' like equality.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() _
                                    As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                ' The choice depends on the runtime type of Value: a String gives LIKE, while
                ' numbers, dates and a Value of Nothing (TypeOf Nothing Is String is False) all
                ' fall through to "=".
                If TypeOf spParam.Value Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                            spParam.ParameterName)
                End If
            Next
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' Open connection.
            Using oscConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oscConnection.Open()

                ' Create SqlCommand to select data from SQL table.
                Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, oscConnection)
                    oscCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                        ' Fill data set.
                        osdaAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                oscConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillLike


    ''' <summary>
    ''' Combines the LIKE filtering of FillLike with the sorting of FillSort, building the WHERE
    ''' clause first and the ORDER BY after it.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                ' For "@BinNote" with value "%late%" and "@BinBoatID" with value 3, the clause
                ' becomes "[BinNote] LIKE @BinNote AND [BinBoatID] = @BinBoatID".
                If TypeOf spParam.Value Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                            spParam.ParameterName)
                End If
            Next
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If
            ' strOrderBy is added even when no parameters were given, so with an empty array this
            ' overload sorts the whole table.
            strSelectCommand &= " ORDER BY " & strOrderBy

            ' Open connection.
            Using oscConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oscConnection.Open()

                ' Create SqlCommand to select data from SQL table.
                Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, oscConnection)
                    oscCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                        ' Fill data set.
                        osdaAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                oscConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillLikeSort


#End Region
 
#Region " Overloaded Fill Methods - for Basic functionality "
 
    ''' <summary>
    ''' Loads the rows whose BinID equals intBinID using a fixed parameterized WHERE clause, with no
    ''' name-to-column mapping involved. Because the second argument is an Int32 rather than a
    ''' SqlParameter, Fill(ds, 5) binds here and not to the ParamArray overload.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intBinID As Int32)
        Try
            Dim strSelectCommand As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"

            ' Open connection.
            Using oscConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oscConnection.Open()

                ' Create SqlCommand to select data from SQL table.
                Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, oscConnection)
                    ' AddWithValue infers the SQL type from the Int32 argument, so @BinID is sent
                    ' as an int parameter.
                    oscCommand.Parameters.AddWithValue("@BinID", intBinID)

                    ' Create data adapter.
                    Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                        ' Fill data set.
                        osdaAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                oscConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' Fill


    ''' <summary>
    ''' Same BinID lookup as the Fill above, with strOrderBy appended after the fixed WHERE clause.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
                                    ByVal intBinID As Int32)
        Try
            Dim strSelectCommand As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID" & _
                    " ORDER BY " & strOrderBy

            ' Open connection.
            Using oscConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oscConnection.Open()

                ' Create SqlCommand to select data from SQL table.
                Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, oscConnection)
                    oscCommand.Parameters.AddWithValue("@BinID", intBinID)

                    ' Create data adapter.
                    Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                        ' Fill data set.
                        osdaAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                oscConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillSort

#End Region

#Region " Overloaded Fill Methods - for SqlConnection and SqlParameter arguments "

    ''' <summary>
    ''' Loads the whole table on a connection the caller owns, and this method never opens, closes
    ''' or disposes it. The adapter's Fill opens a closed connection for the query and closes it
    ''' again, but leaves an already open one open, so a caller can keep one connection open across
    ''' several fills.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection)
        Try
            Dim strSelectCommand As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            ' Create SqlCommand to select data from SQL table.
            Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)
                ' Create data adapter.
                Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                    ' Fill data set.
                    osdaAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' Fill


    ''' <summary>
    ''' Unfiltered and sorted like the first FillSort, but run on the caller's connection, which is
    ''' left in the state it was passed in.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                     ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection)
        Try
            Dim strSelectCommand As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]" & _
                    " ORDER BY " & strOrderBy

            ' Create SqlCommand to select data from SQL table.
            Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)
                ' Create data adapter.
                Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                    ' Fill data set.
                    osdaAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillSort


    ''' <summary>
    ''' Exact-match filter built from parameter names exactly as in the ParamArray Fill, executed on
    ''' the caller's connection. Because the caller owns the connection, only the command and
    ''' adapter are disposed here.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            ' Each parameter name must start with '@' and, once trimmed, name a tblBin column; the
            ' first bad name aborts the call before the command is created.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                        spParam.ParameterName)
            Next
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' Create SqlCommand to select data from SQL table.
            Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)
                ' As with the other ParamArray overloads, these parameter objects are attached to
                ' this command's collection, so callers should pass fresh ones on each call.
                oscCommand.Parameters.AddRange(aspParams)

                ' Create data adapter.
                Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                    ' Fill data set.
                    osdaAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' Fill


    ''' <summary>
    ''' Exact-match filter plus sorting on the caller's connection; the WHERE clause is assembled
    ''' first and the ORDER BY text is appended after it.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                    ByVal strOrderBy As String, _
                                    ByVal scConnection As SqlClient.SqlConnection, _
                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                        spParam.ParameterName)
            Next
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If
            ' The ORDER BY text follows any WHERE clause, so an empty parameter list yields the
            ' whole table in that order.
            strSelectCommand &= " ORDER BY " & strOrderBy

            ' Create SqlCommand to select data from SQL table.
            Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)
                oscCommand.Parameters.AddRange(aspParams)

                ' Create data adapter.
                Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                    ' Fill data set.
                    osdaAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillSort


#End Region

#Region " FillLike Method - for SqlConnection and SqlParameter arguments "

    ''' <summary>
    ''' LIKE for string values and "=" for all others, as in the FillLike that opens its own
    ''' connection, but executed on the connection the caller supplies.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, _
                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                ' The operator is chosen from each parameter's Value at call time, so the same
                ' parameter name can produce LIKE in one call and "=" in another.
                If TypeOf spParam.Value Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                            spParam.ParameterName)
                End If
            Next
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' Create SqlCommand to select data from SQL table.
            Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)
                oscCommand.Parameters.AddRange(aspParams)

                ' Create data adapter.
                Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                    ' Fill data set.
                    osdaAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillLike


    ''' <summary>
    ''' LIKE filtering and sorting on the caller's connection; the connection state is left as the
    ''' caller passed it.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
                                        ByVal strOrderBy As String, _
                                        ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSelectCommand As String
            Dim alsWhere As New List(Of String)
            Dim spParam As SqlClient.SqlParameter

            strSelectCommand = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw _
                        New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                            spParam.ParameterName)
                End If
            Next
            If alsWhere.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If
            strSelectCommand &= " ORDER BY " & strOrderBy

            ' Create SqlCommand to select data from SQL table.
            Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)
                ' The parameters are attached only after the full command text, including ORDER
                ' BY, has been built; each "@Name" in that text must have a matching parameter
                ' here or the query fails.
                oscCommand.Parameters.AddRange(aspParams)

                ' Create data adapter.
                Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                    ' Fill data set.
                    osdaAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' FillLikeSort


#End Region

#Region " Overloaded Fill Methods - for SqlConnection argument "
 
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, _
                                ByVal intBinID As Int32)
        Try
            Dim strSelectCommand As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID]" & _
                    ", [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount]" & _
                    ", [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo]" & _
                    ", [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID]" & _
                    ", [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"

            ' Create SqlCommand to select data from SQL table.
            Using oscCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)
                ' The value is bound as a new parameter created here, so unlike the ParamArray
                ' overloads there is no caller-owned SqlParameter to reuse or attach.
                oscCommand.Parameters.AddWithValue("@BinID", intBinID)

                ' Create data adapter.
                Using osdaAdapter As New SqlClient.SqlDataAdapter(oscCommand)

                    ' Fill data set.
                    osdaAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A failure on the caller's connection is wrapped the same way as elsewhere, and the
            ' connection is not closed here, so the caller is responsible for cleaning it up
            ' afterwards.
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try
    End Sub ' Fill

#End Region

End Class ' clsDbtblBin
