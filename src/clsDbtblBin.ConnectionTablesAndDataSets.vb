Partial Friend NotInheritable Class clsDbtblBin

#Region " Methods "

    ''' <summary>
    ''' Returns every row of tblBin ordered by strOrderBy. The sort text is spliced into the SQL
    ''' rather than passed as a parameter, which is why it is checked first.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDttblBin

        ' Everything inside this Try, the sort check and the Fill included, reports failure
        ' through the Catch blocks below. Apart from a thread abort, a caller of this method only
        ' ever receives an ApplicationException.
        Try

            ' Every method repeats this same list of 24 columns, so adding or removing a column
            ' has to be done in each method, or the tables they return will differ in shape.
            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' The pattern admits only word characters, whitespace, square brackets, commas and
            ' periods. "[BinDate] DESC, [BinTime]" and "[tblBin].[BinDate]" pass, while text
            ' holding a quote, semicolon, hyphen or parenthesis is rejected before any SQL is
            ' built. An empty string also passes.
            If (strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)) Then
                ' This throw happens inside the Try, so the general Catch below catches it and
                ' wraps it again. The caller sees the "Error retrieving data" message, with this
                ' "Invalid sort expression" exception, rejected text included, as its
                ' InnerException.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Nothing, an empty string and whitespace-only text all fall back to [BinID]. For
            ' example, "[BinDate] DESC" gives "... FROM [tblBin] ORDER BY [BinDate] DESC", while
            ' Nothing or "   " gives "... FROM [tblBin] ORDER BY [BinID]".
            Dim strSQL As String = strExc & " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)
            ' The Using blocks dispose the command and the adapter but not scConnection. The
            ' connection stays with the caller, who closes or disposes it.
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    ' The result is assigned through the function name before Fill runs. If Fill
                    ' throws, the Catch rethrows, so a partly filled table is not returned. Every
                    ' path either returns a filled table or throws; none returns Nothing.
                    GetDataTableSort = New clsDttblBin
                    ' The rows are held in the returned table itself, so it stays usable after the
                    ' command and adapter are disposed at the end of the Using blocks.
                    sqlDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            ' The abort is rethrown as it is, so callers see the abort itself rather than an
            ' ApplicationException.
            Throw

        Catch _Exception As Exception
            ' The original exception stays reachable through InnerException.
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows of tblBin that match every parameter by equality. With no parameters there
    ''' is no WHERE clause and the whole table comes back.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDttblBin

        ' A missing '@', a parameter name that is not a column of tblBin, and a failed query all
        ' end in the general Catch. Each reaches the caller as an ApplicationException wrapping
        ' the cause; an unknown column surfaces as the server's error during Fill.
        Try
            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                    " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                    " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' strSQL starts as the bare SELECT and grows only by the WHERE clause, so with an
            ' empty parameter list the statement is exactly strExc.
            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            ' Holds one condition text per parameter, in the order the parameters were passed, and
            ' that order carries into the WHERE clause.
            Dim strParams As New System.Collections.Generic.List(Of String)
            ' A Nothing entry in aspParams fails when its ParameterName is read. The resulting
            ' NullReferenceException is wrapped by the general Catch like any other error.
            For Each spParam In aspParams
                ' Each parameter name must begin with "@". One bad name throws before the command
                ' is created, so no query runs.
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    ' The message includes the rejected name, for example "BinBoatID" passed
                    ' without its '@'. It reaches the caller as the InnerException of the wrapping
                    ' ApplicationException.
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    ' The column name is the parameter name without its '@', so names must match
                    ' columns: "@BinBoatID" gives "[BinBoatID] = @BinBoatID". Trim strips '@' from
                    ' both ends of the name.
                    strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                        " = " & spParam.ParameterName)
                End If
            Next spParam
            ' Conditions are joined with AND, so passing @BinBoatID and @BinProductID returns only
            ' rows that match both.
            If (strParams.Count > 0) Then
                ' " AND " goes only between entries, so a single parameter gives "WHERE
                ' [BinBoatID] = @BinBoatID" with no trailing AND, and two give one AND between
                ' them.
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            ' Only the parameter names appear in the SQL text. The values travel separately in the
            ' command's parameter collection, so quotes in a value do not alter the statement.
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' These same parameter objects join this command's collection. SqlClient refuses a
                ' parameter that already belongs to another command's collection, so pass fresh
                ' parameter objects on each call.
                sQLCommand.Parameters.AddRange(aspParams)
                ' Built from the command, the adapter uses it as its SelectCommand, which is what
                ' Fill executes.
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    ' A new clsDttblBin is created on every call, so results from separate calls
                    ' are separate objects.
                    GetDataTable = New clsDttblBin
                    ' Fill opens a closed connection and closes it again afterwards, and leaves an
                    ' open connection open. When no rows match, the table comes back empty.
                    sqlDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            ' A bare Throw passes the same abort object on and keeps its original stack trace.
            Throw

        Catch _Exception As Exception
            ' The new message is a fixed prefix followed by the inner message. A bad column name
            ' therefore shows the server's own wording after "Error retrieving data from table".
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Applies the equality filter as GetDataTable does, then orders the rows by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
                ) As clsDttblBin

        ' The parameter-name checks and the sort check both run before the command exists. Either
        ' failure is wrapped by the general Catch in the same way as a query error.
        Try
            ' The constant stays the bare SELECT. The WHERE clause and then the ORDER BY clause
            ' are appended to strSQL, in that order.
            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                    " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                    " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim strParams As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                ' The '@' checks run before the sort check. When both a parameter name and the
                ' sort text are bad, the reported error concerns the parameter name.
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    ' For "@BinFishSpeciesID" this adds "[BinFishSpeciesID] = @BinFishSpeciesID".
                    ' The placeholder text and the column text come from the same ParameterName,
                    ' so they cannot drift apart.
                    strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                        " = " & spParam.ParameterName)
                End If
            Next spParam
            If (strParams.Count > 0) Then
                ' With only @BinBoatID passed and strOrderBy "[BinDate] DESC", strSQL is "... FROM
                ' [tblBin] WHERE [BinBoatID] = @BinBoatID" at this point, and " ORDER BY [BinDate]
                ' DESC" is added below.
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            ' This is the same character check as the unfiltered sort. Here it runs after the
            ' WHERE text is assembled, but still before anything reaches the server.
            If (strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)) Then
                ' As in the unfiltered sort, this throw is caught by the general Catch and reaches
                ' the caller wrapped, with this exception as InnerException.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' ORDER BY has to follow WHERE in the statement, so it is appended last.
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's array is bound as it stands. Each placeholder written into the
                ' WHERE text has a matching parameter here, because both were taken from the same
                ' objects.
                sQLCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataTableSort = New clsDttblBin
                    ' When the filter matches nothing, the caller gets an empty clsDttblBin rather
                    ' than Nothing.
                    sqlDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            ' This Catch has to stay ahead of the general one. Catch clauses are tried in order,
            ' so a Catch for Exception placed first would take the abort.
            Throw

        Catch _Exception As Exception
            ' Only the message text is copied into the new exception. The failure's type and stack
            ' trace are found on InnerException, whether it came from the server or from a check
            ' above.
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Filters like GetDataTable, except that string values are matched with LIKE. The caller
    ''' supplies any wildcards, for example "%Cod%" for BinNote.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDttblBin

        ' The operator for each column depends on the value's runtime type. The same parameter
        ' name can therefore produce LIKE on one call and "=" on the next.
        Try

            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            ' With no parameters the statement stays the bare SELECT and the whole table comes
            ' back, as in GetDataTable.
            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim strParams As New System.Collections.Generic.List(Of String)
            ' Passing @BinNote = "%Cod%" and @BinBoatID = 7 gives "WHERE [BinNote] LIKE @BinNote
            ' AND [BinBoatID] = @BinBoatID".
            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    ' The choice goes by the runtime type of Value. A String uses LIKE, while
                    ' numbers, dates and DBNull use "=". A string without % or _ acts as an exact
                    ' match.
                    If (TypeOf spParam.Value Is String) Then
                        ' SQL Server reads % in the value as any run of characters and _ as
                        ' exactly one, so "C_d" matches "Cod" but not "Cood". Nothing here escapes
                        ' these characters, so they always act as wildcards.
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " LIKE " & spParam.ParameterName)
                    Else
                        ' A DBNull value lands here. Under the default ANSI_NULLS setting, "=
                        ' NULL" matches no row.
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " = " & spParam.ParameterName)
                    End If
                End If
            Next spParam
            If (strParams.Count > 0) Then
                ' LIKE and "=" conditions share the same AND list, so every condition must hold
                ' for a row to be returned.
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                sQLCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataTableLike = New clsDttblBin
                    ' An empty result is an empty clsDttblBin, as in GetDataTable.
                    sqlDataAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter as GetDataTableLike does, then orders the rows by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
        ) As clsDttblBin

        ' The operator choice works as in GetDataTableLike, followed by a checked ORDER BY. The
        ' WHERE text is complete before the sort text is validated.
        Try

            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim strParams As New System.Collections.Generic.List(Of String)
            ' With strOrderBy "[BinTotalWeight] DESC" and @BinMark = "A%", the statement ends "...
            ' WHERE [BinMark] LIKE @BinMark ORDER BY [BinTotalWeight] DESC".
            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    ' As in GetDataTableLike, only String values get LIKE; every other value,
                    ' DBNull included, uses "=".
                    If (TypeOf spParam.Value Is String) Then
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " LIKE " & spParam.ParameterName)
                    Else
                        ' Dates and Integer IDs land here and compare by equality. A range of
                        ' dates or weights cannot be expressed through this method.
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " = " & spParam.ParameterName)
                    End If
                End If
            Next spParam
            If (strParams.Count > 0) Then
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            If (strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' The ORDER BY is appended after the WHERE clause. Empty or whitespace-only sort text
            ' passes the check above and is then replaced by [BinID].
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                sQLCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataTableLikeSort = New clsDttblBin
                    sqlDataAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Fetches the row with the given BinID. The table comes back empty when no row has that ID.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal intBinID As Integer _
            ) As clsDttblBin

        ' This lookup takes a plain Integer instead of a parameter list, so there is no name check
        ' and no WHERE assembly.
        Try

            ' The WHERE clause is fixed in the constant, so no text from the caller reaches the
            ' statement.
            Const strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' An Integer value gives an int parameter, which fills the @BinID placeholder in
                ' the constant text.
                sQLCommand.Parameters.AddWithValue("@BinID", intBinID)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataTable = New clsDttblBin
                    ' Zero or more rows come back, depending on how many rows of tblBin carry this
                    ' BinID.
                    sqlDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Looks up a single BinID and adds an ORDER BY. The sort text is checked with the same pattern
    ''' before it is appended.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal intBinID As Integer _
            ) As clsDttblBin

        ' Unlike the filtered sorts, this method checks the sort text before any SQL is built.
        Try

            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            If (strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' The ID travels as a parameter, while only the checked sort text is concatenated into
            ' the statement.
            Dim strSQL As String = strExc & " WHERE [BinID] = @BinID ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' "@BinID" here must be spelled exactly as the placeholder just written into
                ' strSQL, or the statement has no value to bind.
                sQLCommand.Parameters.AddWithValue("@BinID", intBinID)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataTableSort = New clsDttblBin
                    sqlDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Fills the typed dataset with every row of tblBin.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDstblBin

        ' The dataset methods run the same statements as their table counterparts; they differ
        ' only in the result object and in the named Fill.
        Try

            Const strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    ' A new clsDstblBin is created on every call. Its rows stay in it after the
                    ' adapter and command are disposed.
                    GetDataSet = New clsDstblBin
                    ' The name "tblBin" routes the rows into the dataset's table of that name.
                    ' Under a different name, Fill would add a separate table instead.
                    sqlDataAdapter.Fill(GetDataSet, "tblBin")
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            ' The dataset methods prefix their errors with "clsDbtblBin.GetDataSet:" and keep the
            ' cause as InnerException.
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of the unfiltered GetDataTableSort. The same character check applies to
    ''' the sort text.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDstblBin

        Try

            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            If (strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' "[BinPalletID], [BinPalletIDPart]" passes the check, since brackets, commas and
            ' spaces are allowed, and sorts by pallet and then by part.
            Dim strSQL As String = strExc & " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataSetSort = New clsDstblBin
                    sqlDataAdapter.Fill(GetDataSetSort, "tblBin")
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of the equality-filter GetDataTable. The same rules apply: every name
    ''' needs a leading '@' and must match a column.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDstblBin

        ' The name checks, the AND-joined equality conditions and the error wrapping are the same
        ' as in the equality-filter GetDataTable.
        Try
            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim strParams As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    ' @BinPalletID with a value of 12 adds "[BinPalletID] = @BinPalletID". The 12
                    ' itself is never written into the SQL text.
                    strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                        " = " & spParam.ParameterName)
                End If
            Next spParam
            If (strParams.Count > 0) Then
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                sQLCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataSet = New clsDstblBin
                    ' The rows go into the dataset's "tblBin" table, as in the unfiltered
                    ' GetDataSet.
                    sqlDataAdapter.Fill(GetDataSet, "tblBin")
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of the filtered GetDataTableSort: WHERE first, then the checked ORDER
    ''' BY.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
                    ) As clsDstblBin

        ' The steps run in this order: name checks, WHERE, sort check, ORDER BY. A bad parameter
        ' name is reported ahead of a bad sort text.
        Try
            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim strParams As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                        " = " & spParam.ParameterName)
                End If
            Next spParam
            If (strParams.Count > 0) Then
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            If (strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' With @BinSheetID passed and no sort text, the statement ends "WHERE [BinSheetID] =
            ' @BinSheetID ORDER BY [BinID]".
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                sQLCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataSetSort = New clsDstblBin
                    sqlDataAdapter.Fill(GetDataSetSort, "tblBin")
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of GetDataTableLike. String values use LIKE and all other values use
    ''' "=".
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDstblBin

        Try

            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim strParams As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    ' A String value gives LIKE, and any other value, Nothing and DBNull included,
                    ' gives "=".
                    If (TypeOf spParam.Value Is String) Then
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " LIKE " & spParam.ParameterName)
                    Else
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " = " & spParam.ParameterName)
                    End If
                End If
            Next spParam
            If (strParams.Count > 0) Then
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                sQLCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataSetLike = New clsDstblBin
                    ' The rows go into the dataset's "tblBin" table, as in the other dataset
                    ' methods.
                    sqlDataAdapter.Fill(GetDataSetLike, "tblBin")
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of GetDataTableLikeSort.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
        ) As clsDstblBin

        ' This combines the operator choice of GetDataSetLike with the checked ORDER BY of
        ' GetDataSetSort, and fills the dataset's "tblBin" table.
        Try

            Const strExc As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            Dim strSQL As String = strExc
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim strParams As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                Else
                    If (TypeOf spParam.Value Is String) Then
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " LIKE " & spParam.ParameterName)
                    Else
                        strParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "]" & _
                            " = " & spParam.ParameterName)
                    End If
                End If
            Next spParam
            If (strParams.Count > 0) Then
                strSQL += " WHERE " & Join(strParams.ToArray(), " AND ")
            End If
            If (strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' With @BinNote = "%Cod%" and strOrderBy "[BinDate] DESC, [BinTime]", the statement
            ' ends "WHERE [BinNote] LIKE @BinNote ORDER BY [BinDate] DESC, [BinTime]".
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                sQLCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataSetLikeSort = New clsDstblBin
                    sqlDataAdapter.Fill(GetDataSetLikeSort, "tblBin")
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

    ''' <summary>
    ''' Fills the dataset for a single BinID. The dataset's tblBin table stays empty when no row
    ''' matches.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal intBinID As Integer _
            ) As clsDstblBin

        ' This is the dataset counterpart of the single-BinID GetDataTable. The WHERE clause is
        ' fixed and only the ID is bound.
        Try

            Const strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime]," & _
                " [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight]," & _
                " [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"
            Using sQLCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue with an Integer gives an int parameter for the @BinID placeholder
                ' in the constant text.
                sQLCommand.Parameters.AddWithValue("@BinID", intBinID)
                Using sqlDataAdapter As New System.Data.SqlClient.SqlDataAdapter(sQLCommand)
                    GetDataSet = New clsDstblBin
                    sqlDataAdapter.Fill(GetDataSet, "tblBin")
                End Using
            End Using

        Catch _Exception As Threading.ThreadAbortException
            Throw

        Catch _Exception As Exception
            Throw New ApplicationException( _
                "clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & _
                _Exception.Message, _Exception)
        End Try

    End Function

#End Region

End Class
