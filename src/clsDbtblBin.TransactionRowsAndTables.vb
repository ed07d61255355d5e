' Reads rows of the tblBin table through ADO.NET and returns them as the typed clsDstblBin
' DataSet, the typed clsDttblBin table, or a single clsDrtblBin row. Every query method selects
' the same 24 columns. It then filters either by one BinID or by caller-supplied SqlParameters
' whose names double as column names, optionally appends an ORDER BY vetted by CheckOrderBy, and
' runs the SQL through a SqlDataAdapter. The GetDataRow and GetDataTable families attach the
' caller's SqlTransaction to the command; GetDataSetSort, GetRecord and GetRecordLike do not.
' Failures reach the caller wrapped in an ApplicationException, except ThreadAbortException, which
' passes through as it is.
Option Strict On
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDbtblBin

#Region " Public Methods "

    ''' <summary>
    ''' Get the records of the specified bin from the related table in the database, sorted, and fill them into a DataSet. DataSet returned is typed.
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>Specialised method. Modified to sort dataset</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, intBinID As Integer) As clsDstblBin

        ' The BinID is bound as a parameter, but the sort text is spliced into the SQL, so it goes
        ' through CheckOrderBy while the string is built. For example, intBinID 42 with "BinDate
        ' DESC" runs "SELECT ... FROM [tblBin] WHERE [BinID] = @BinID ORDER BY BinDate DESC".
        ' Because CheckOrderBy runs inside this Try, a rejected sort string is raised before any
        ' command exists and surfaces through the general Catch below.
        Try

            'Get records from the database.
            Dim strSQL As String = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin] " & _
                                    "WHERE [BinID] = @BinID " & _
                                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' No SqlTransaction is attached, so this method can only run on a connection without a
            ' pending local transaction. SqlClient refuses to execute a command whose Transaction
            ' does not match the connection's open one.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Integer argument, so @BinID is sent as
                ' an int.
                scCommand.Parameters.AddWithValue("@BinID", intBinID)

                ' Fill opens scConnection if it is closed and closes it again afterwards. A
                ' connection the caller already opened is left open.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dstblBin As New clsDstblBin()
                    ' Rows go into the DataSet table named "tblBin", and Fill creates that table
                    ' if the DataSet has none by that name. A BinID with no match gives an empty
                    ' table, not an error or Nothing.
                    sdaAdapter.Fill(dstblBin, "tblBin")
                    ' Returning from inside the Using blocks still disposes the adapter and the
                    ' command. The DataSet is not under a Using, so it stays usable and belongs to
                    ' the caller.
                    Return dstblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Rethrowing keeps a thread abort from being wrapped by the general handler below.
            ' This clause must stay above Catch Exception, because Catch clauses are tested in
            ' order and the first match wins.
            Throw

        Catch excError As Exception
            ' This also wraps the ApplicationException that CheckOrderBy raises for rejected sort
            ' text. The original message is appended here and the original exception is kept as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    '''     Retrieves a row of data from the related table in the database and fills it into a DataSet.
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>General overload, specialised function.</remarks>
    Friend Shared Function GetRecord(scConnection As SqlConnection, intBinID As Integer) As clsDstblBin

        ' Runs the same query as GetDataSetSort without the ORDER BY, so row order in the result
        ' is whatever the server returns.
        Try
            'Get records from the database.
            Dim strSQL As String = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin] " & _
                                    "WHERE [BinID] = @BinID"

            ' As in GetDataSetSort, the command carries no transaction. Calling this while the
            ' connection has an open local transaction makes execution fail, and the caller sees
            ' the wrapped ApplicationException below.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The Integer is passed through a parameter rather than concatenated, so the SQL
                ' text is identical for every BinID.
                scCommand.Parameters.AddWithValue("@BinID", intBinID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dstblBin As New clsDstblBin()
                    ' An unknown BinID leaves the "tblBin" table empty rather than returning
                    ' Nothing, so callers must test the row count before reading a row.
                    sdaAdapter.Fill(dstblBin, "tblBin")
                    Return dstblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Rethrown unchanged so the abort is not turned into an ApplicationException by the
            ' next clause.
            Throw

        Catch excError As Exception
            ' The wrapped message names the method and the table, and the inner exception keeps
            ' the original stack trace.
            Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function
    ''' <summary>
    ''' Get a record from the related table in the database using specified constraint parameters. Global parameter found in delegation.
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>Generated overload, global.</remarks>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblBin

        ' Builds the WHERE clause from the parameter names, so each name must be "@" plus a real
        ' column name. For example, "@BinSheetID" with value 5 becomes "[BinSheetID] =
        ' @BinSheetID". Passing no parameters adds no WHERE and returns every row of tblBin.
        Try
            'Get records from the database.
            Dim strSQL As String

            ' Holds one condition per parameter, in argument order. The conditions are later
            ' joined with AND, so every one of them must hold for a row to be returned.
            Dim lstConditions As New List(Of String)
            strSQL = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' Each name is checked before any command is created, so a bad name stops the call
            ' without touching the database. Trim removes "@" from both ends of the name, so
            ' "@BinBoatID" yields the column [BinBoatID].
            For Each spParam As SqlParameter In aspParams
                'Ensure the parameter has a parameter name before adding it to the list.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' A parameter named "BinSheetID", without the "@", is rejected here. This
                    ' exception is raised inside the Try, so the caller receives it as the
                    ' InnerException of the ApplicationException thrown in the general Catch
                    ' below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add the WHERE clause condition to the list.
                    lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            'Ensure there is at least 1 condition in the list.
            If lstConditions.Count > 0 Then
                'Add the WHERE clause on to the SQL.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' The command text now ends either at "FROM [tblBin]" or after the joined conditions,
            ' and no ORDER BY is added, so row order is up to the server.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddRange attaches the caller's own SqlParameter objects. A SqlParameter can
                ' belong to only one SqlParameterCollection, so a parameter already held by
                ' another command makes this call throw.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The typed DataSet is created fresh for each call, so results from earlier
                    ' calls are never merged into it.
                    Dim dstblBin As New clsDstblBin()
                    sdaAdapter.Fill(dstblBin, "tblBin")
                    ' Disposing the command and adapter after this return does not affect the
                    ' DataSet handed back.
                    Return dstblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Kept ahead of the general handler so thread aborts are not wrapped.
            Throw

        Catch excError As Exception
            ' Wraps both database errors and the parameter-name check above, with the original
            ' exception as InnerException.
            Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function


    ''' <summary>
    '''     Get records from the related table in the database using specified constraint parameters. Search data is wild carded for strings.
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>Generated overload, global.</remarks>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblBin

        ' Differs from the parameter form of GetRecord only in the operator: a parameter whose
        ' Value is a String is compared with LIKE, and any other value with =. No wildcards are
        ' added here, so the caller supplies % or _ inside the string. For example, Value "%ice%"
        ' on "@BinNote" gives "[BinNote] LIKE @BinNote" and matches any note containing "ice".
        Try
            'Get records from the database.
            Dim strSQL As String

            ' Conditions are built per parameter, so LIKE and = conditions can be mixed in one AND
            ' chain.
            Dim lstConditions As New List(Of String)
            ' The column list matches the other methods, so the filled typed DataSet has the same
            ' shape whichever method produced it.
            strSQL = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' TypeOf ... Is String is False for DBNull.Value and for Nothing, so such parameters
            ' get "=" rather than LIKE. A string value with no % behaves almost like equality,
            ' except that _ and [ inside it still act as LIKE pattern characters.
            For Each spParam As SqlParameter In aspParams
                'Ensure the parameter has a parameter name before adding it to the list.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The name check is the same as in GetRecord, and it is wrapped by the same
                    ' general Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add the WHERE clause condition to the list.
                    If TypeOf spParam.Value Is String Then
                        'Use the LIKE operator for strings.
                        lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        'Use the = operator.
                        lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            'Ensure there is at least 1 condition in the list.
            If lstConditions.Count > 0 Then
                'Add the WHERE clause on to the SQL.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' There is no transaction argument here either, so the no-pending-transaction rule
            ' from GetRecord applies.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The same SqlParameter objects that chose LIKE or = are now bound, so the values
                ' match the operators picked above.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dstblBin As New clsDstblBin()
                    ' When nothing matches, the "tblBin" table is simply left empty.
                    sdaAdapter.Fill(dstblBin, "tblBin")
                    Return dstblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Passes thread aborts through unchanged.
            Throw

        Catch excError As Exception
            ' Every other failure, including a rejected parameter name, arrives wrapped with its
            ' original as InnerException.
            Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function


    ''' <summary>
    ''' Retrieve a row of data from the related table in the database.
    ''' </summary>
    ''' <returns>clsDrtblBin or Nothing</returns>
    ''' <remarks>Overload.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As clsDrtblBin

        ' Starts as Nothing and stays Nothing when the query returns no rows. That Nothing is the
        ' "no row" result the caller must test for.
        Dim drtblBin As clsDrtblBin = Nothing
        ' The query has no WHERE clause, so all of tblBin is read and only the first row is kept.
        ' With no ORDER BY, which row comes first is decided by the server.
        Try
            'Get records from the database.
            Dim strSQL As String = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' Passing stTransaction lets this read run on a connection that has a pending local
            ' transaction. Nothing is accepted when no transaction is pending.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is disposed at the end of this block, but the reference to its
                    ' first row is kept and returned after it.
                    Using dttblBin As New clsDttblBin()
                        ' Fill on a bare DataTable needs no table name; it adds the returned rows
                        ' directly to dttblBin.
                        sdaAdapter.Fill(dttblBin)
                        ' Guards Rows(0), which would throw IndexOutOfRangeException on an empty
                        ' table.
                        If dttblBin.Rows.Count > 0 Then
                            ' DirectCast relies on clsDttblBin producing clsDrtblBin rows. Any
                            ' other row type would make it throw InvalidCastException, which the
                            ' general Catch would then wrap.
                            drtblBin = DirectCast(dttblBin.Rows(0), clsDrtblBin)
                        End If
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts bypass the wrapping below.
            Throw

        Catch excError As Exception
            ' Once wrapped, the failure replaces the return value, so the caller never receives a
            ' partly filled row.
            Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

        ' Returned outside the Try, so both the found-row case and the no-row case leave through
        ' this single exit.
        Return drtblBin

    End Function

    ''' <summary>
    ''' Get a row of data from the related table in the database using specified constraint parameters. Any global parameters found will be placed in the WHERE clause.
    ''' </summary>
    ''' <returns>clsDrtblBin or Nothing</returns>
    ''' <remarks>Generated overload, global.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As clsDrtblBin

        ' Runs the same parameter-driven WHERE building as GetRecord, but inside stTransaction,
        ' and returns only the first matching row. With several matches, which one comes first is
        ' not fixed because the query has no ORDER BY. No parameters means the first row of the
        ' whole table.
        Dim drtblBin As clsDrtblBin = Nothing
        Try
            'Get records from the database.
            Dim strSQL As String
            ' Collects one "[column] = @name" condition per parameter.
            Dim lstConditions As New List(Of String)
            ' Starts with the full 24-column select, so the row returned has every column of
            ' tblBin.
            strSQL = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' "@" is stripped from each name to form the bracketed column name, so the parameter
            ' name must match a tblBin column exactly apart from that prefix.
            For Each spParam As SqlParameter In aspParams
                'Ensure the parameter has a parameter name before adding it to the list.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller sees it as the InnerException of the
                    ' wrapped error.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add the WHERE clause condition to the list.
                    lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            'Ensure there is at least 1 condition in the list.
            If lstConditions.Count > 0 Then
                'Add the WHERE clause on to the SQL.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' The transaction must be the one open on scConnection, if any; otherwise SqlClient
            ' refuses to run the command.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Parameters already owned by another command's collection make AddRange throw, so
                ' callers should pass new SqlParameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Uses a throwaway typed table whose only purpose is to supply the first row.
                    Using dttblBin As New clsDttblBin()
                        sdaAdapter.Fill(dttblBin)
                        ' An empty result leaves drtblBin as Nothing rather than raising an error.
                        If dttblBin.Rows.Count > 0 Then
                            ' Only the first row is kept; any further matches are discarded.
                            drtblBin = DirectCast(dttblBin.Rows(0), clsDrtblBin)
                        End If
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are.
            Throw

        Catch excError As Exception
            ' Every other failure, including a bad parameter name, is wrapped here.
            Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

        ' Either the first matching row or Nothing.
        Return drtblBin

    End Function
    ''' <summary>
    ''' Get row of data from the related table in the database. Search data is wild carded for strings.
    ''' </summary>
    ''' <returns>clsDrtblBin or Nothing</returns>
    ''' <remarks>Generated overload, global.</remarks>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As clsDrtblBin

        ' Returns the first row of a LIKE search inside stTransaction. For example, "@BinMark" =
        ' "A%" and "@BinBoatID" = 7 give "WHERE [BinMark] LIKE @BinMark AND [BinBoatID] =
        ' @BinBoatID" and return the first row whose mark starts with A on that boat.
        Dim drtblBin As clsDrtblBin = Nothing
        ' Shares the Nothing-when-empty contract of the GetDataRow overloads.
        Try
            'Get records from the database.
            Dim strSQL As String
            ' May hold a mix of LIKE and = conditions, all joined with AND.
            Dim lstConditions As New List(Of String)
            ' Same columns as the other row readers, so the row shape does not depend on which
            ' finder was used.
            strSQL = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' The operator is chosen per parameter from the runtime type of its Value, not from
            ' its SqlDbType.
            For Each spParam As SqlParameter In aspParams
                'Ensure the parameter has a parameter name before adding it to the list.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Checked before the command is built, so nothing runs against the database
                    ' when a name lacks "@".
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add the WHERE clause condition to the list.
                    If TypeOf spParam.Value Is String Then
                        'Use the LIKE operator for strings.
                        lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        'Use the = operator.
                        lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            'Ensure there is at least 1 condition in the list.
            If lstConditions.Count > 0 Then
                'Add the WHERE clause on to the SQL.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' Runs within the caller's transaction, so the search can see rows written earlier in
            ' that same transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The values are bound as parameters, so any % in a string is read only as a LIKE
                ' wildcard and never as SQL text.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is only a carrier for the first row and is disposed at the end of
                    ' the block.
                    Using dttblBin As New clsDttblBin()
                        sdaAdapter.Fill(dttblBin)
                        ' No match leaves the result as Nothing.
                        If dttblBin.Rows.Count > 0 Then
                            ' Takes only the first match; which match that is depends on the
                            ' server's row order.
                            drtblBin = DirectCast(dttblBin.Rows(0), clsDrtblBin)
                        End If
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw

        Catch excError As Exception
            ' Wraps database and validation errors alike.
            Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

        ' Either the first matching row or Nothing.
        Return drtblBin

    End Function

    ''' <summary>
    ''' Retrieves a row of data from the related table in the database.
    ''' </summary>
    ''' <returns>clsDrtblBin or Nothing</returns>
    ''' <remarks>Specialised overload. RowID</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, intBinID As Integer) As clsDrtblBin

        ' Looks up the row by BinID inside stTransaction. If the ID is absent the result is
        ' Nothing; if several rows share it, only the first returned is kept.
        Dim drtblBin As clsDrtblBin = Nothing
        ' This is the only GetDataRow overload whose filter is fixed by the method rather than by
        ' caller parameters.
        Try
            'Get records from the database.
            Dim strSQL As String = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin] " & _
                                    "WHERE [BinID] = @BinID"

            ' Reading through stTransaction lets this lookup see rows inserted or changed earlier
            ' in the same transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The Integer ID is bound as an int parameter.
                scCommand.Parameters.AddWithValue("@BinID", intBinID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblBin As New clsDttblBin()
                        sdaAdapter.Fill(dttblBin)
                        ' Zero rows is a normal outcome and returns Nothing.
                        If dttblBin.Rows.Count > 0 Then
                            ' Only the first row is cast and returned.
                            drtblBin = DirectCast(dttblBin.Rows(0), clsDrtblBin)
                        End If
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw

        Catch excError As Exception
            ' Any other error is wrapped with its original kept as InnerException.
            Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

        ' A row for the requested BinID, or Nothing.
        Return drtblBin

    End Function

    ''' <summary>
    ''' Get all records from the related table in the database and fill them into a DataTable. DataTable returned is typed.
    ''' </summary>
    ''' <returns>clsDttblBin</returns>
    ''' <remarks>Overload. Global.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As clsDttblBin

        ' Reads all of tblBin with no filter or sort inside stTransaction. The returned table is
        ' not under a Using, so disposing it becomes the caller's job.
        Try
            'Get records from the database.
            Dim strSQL As String = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' The command and adapter are disposed on return, but the filled table is not.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' A new table per call, so no rows from earlier calls are carried over.
                    Dim dttblBin As New clsDttblBin()
                    ' An empty tblBin yields an empty table, not Nothing.
                    sdaAdapter.Fill(dttblBin)
                    ' The caller receives the table with all rows loaded; it holds no open reader.
                    Return dttblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw

        Catch excError As Exception
            ' Other errors are wrapped with the original kept as InnerException.
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' Specialised function. Sorted.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As clsDttblBin

        ' Matches GetDataTable(scConnection, stTransaction) plus an ORDER BY. CheckOrderBy runs
        ' while the SQL string is built inside this Try, so invalid sort text fails before any
        ' command exists and arrives wrapped by the general Catch. "BinDate DESC, BinTime" returns
        ' every row newest date first, then by time.
        Try
            'Get records from the database.
            Dim strSQL As String = "SELECT [BinID], " & _
                                         "[BinSheetID], " & _
                                         "[BinDate], " & _
                                         "[BinTime], " & _
                                         "[BinDestinationID], " & _
                                         "[BinBoatID], " & _
                                         "[BinFishSpeciesID], " & _
                                         "[BinProductID], " & _
                                         "[BinTotalWeight], " & _
                                         "[BinTotalCount], " & _
                                         "[BinTemperature], " & _
                                         "[BinAccurateWeight], " & _
                                         "[BinMix], " & _
                                         "[BinSplit], " & _
                                         "[BoxSerialNo], " & _
                                         "[BinMark], " & _
                                         "[BinGradeMaxWeight], " & _
                                         "[BinGradeMinWeight], " & _
                                         "[BinGraderBay], " & _
                                         "[BinPalletID], " & _
                                         "[BinPalletIDPart], " & _
                                         "[BinNote], " & _
                                         "[BinNewWeight], " & _
                                         "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin] " & _
                                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' The vetted sort text is already part of strSQL, and there are no parameters to bind.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The typed table receives the rows in the order the ORDER BY produced.
                    Dim dttblBin As New clsDttblBin()
                    sdaAdapter.Fill(dttblBin)
                    ' The sorted table is returned to the caller, which then owns it.
                    Return dttblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts pass straight through.
            Throw

        Catch excError As Exception
            ' This also carries the "Invalid ORDER BY clause" message when CheckOrderBy rejected
            ' strOrderBy.
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' Get records from the related table in the database using specified constraint parameters and fill them into a DataTable. Any global parameters found will be placed in the WHERE clause. DataTable returned is typed.
    ''' </summary>
    ''' <returns>clsDttblBin</returns>
    ''' <remarks>Generated overload, global.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As clsDttblBin

        ' Filters by equality on the columns named by the parameters and returns every match
        ' inside stTransaction. For example, "@BinSheetID" = 12 gives all rows of sheet 12. With
        ' no parameters it behaves like the unfiltered GetDataTable overload.
        Try
            'Get records from the database.
            Dim strSQL As String
            ' One "[column] = @name" entry per parameter, later joined with AND.
            Dim lstConditions As New List(Of String)
            ' Same 24-column select as the other readers.
            strSQL = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' A name without the leading "@" aborts the whole call rather than being skipped.
            For Each spParam As SqlParameter In aspParams
                'Ensure the parameter has a parameter name before adding it to the list.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try and therefore wrapped by the general Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add the WHERE clause condition to the list.
                    lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            'Ensure there is at least 1 condition in the list.
            If lstConditions.Count > 0 Then
                'Add the WHERE clause on to the SQL.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' The transaction must be the one open on scConnection, if any.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects become owned by this command's collection.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblBin As New clsDttblBin()
                    ' Every matching row is loaded, with no limit on their number.
                    sdaAdapter.Fill(dttblBin)
                    Return dttblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw

        Catch excError As Exception
            ' Validation and database errors are wrapped together here.
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' Get records from the related table in the database using specified constraint parameters and fill them into a DataTable. Any global parameters found will be placed in the WHERE clause. DataTable returned is typed.
    ''' </summary>
    ''' <returns>clsDttblBin</returns>
    ''' <remarks>Generated overload, global.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As clsDttblBin

        ' SQL requires WHERE before ORDER BY, so the sort clause is appended only after the
        ' conditions. For example, "@BinPalletID" = 3 with "BinDate, BinTime" gives "... FROM
        ' [tblBin] WHERE [BinPalletID] = @BinPalletID ORDER BY BinDate, BinTime". Unlike
        ' GetDataTableSort without parameters, CheckOrderBy runs only after the parameter names
        ' are checked, so a bad name is reported first.
        Try
            'Get records from the database.
            Dim strSQL As String
            ' Conditions are held here until all parameter names have passed the "@" check.
            Dim lstConditions As New List(Of String)
            ' The SELECT starts without a trailing space because " WHERE " and " ORDER BY " each
            ' bring their own leading space.
            strSQL = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' Each parameter name becomes a bracketed column name, so a name not found in tblBin
            ' fails on the server rather than here.
            For Each spParam As SqlParameter In aspParams
                'Ensure the parameter has a parameter name before adding it to the list.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped by the general Catch like the other validation errors.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add the WHERE clause condition to the list.
                    lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            'Ensure there is at least 1 condition in the list.
            If lstConditions.Count > 0 Then
                'Add the WHERE clause on to the SQL.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            'Add the ORDER BY clause on to the SQL.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' The command text now has the conditions followed by the vetted ORDER BY.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Binds the same objects whose names produced the conditions, so every placeholder
                ' has a value.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblBin As New clsDttblBin()
                    ' Rows arrive in the requested order.
                    sdaAdapter.Fill(dttblBin)
                    Return dttblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are.
            Throw

        Catch excError As Exception
            ' The wrapped message covers bad parameter names, rejected sort text and database
            ' errors.
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function


    ''' <summary>
    ''' Get records from the related table in the database using specified constraint parameters and fill them into a DataTable. DataTable returned is typed.
    ''' </summary>
    ''' <returns>clsDttblBin</returns>
    ''' <remarks>Generated overload, global.</remarks>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As clsDttblBin

        ' Returns every row matching a mix of LIKE conditions for string values and = conditions
        ' for other values, inside stTransaction. For example, "@BoxSerialNo" = "B12%" returns all
        ' rows whose serial starts with B12. No parameters returns the whole table.
        Try
            'Get records from the database.
            Dim strSQL As String
            ' Conditions are kept in parameter order, which does not affect the result because
            ' they are joined with AND.
            Dim lstConditions As New List(Of String)
            ' Same column list as the other readers, so the typed table fills the same way.
            strSQL = "SELECT [BinID], " & _
                                          "[BinSheetID], " & _
                                          "[BinDate], " & _
                                          "[BinTime], " & _
                                          "[BinDestinationID], " & _
                                          "[BinBoatID], " & _
                                          "[BinFishSpeciesID], " & _
                                          "[BinProductID], " & _
                                          "[BinTotalWeight], " & _
                                          "[BinTotalCount], " & _
                                          "[BinTemperature], " & _
                                          "[BinAccurateWeight], " & _
                                          "[BinMix], " & _
                                          "[BinSplit], " & _
                                          "[BoxSerialNo], " & _
                                          "[BinMark], " & _
                                          "[BinGradeMaxWeight], " & _
                                          "[BinGradeMinWeight], " & _
                                          "[BinGraderBay], " & _
                                          "[BinPalletID], " & _
                                          "[BinPalletIDPart], " & _
                                          "[BinNote], " & _
                                          "[BinNewWeight], " & _
                                          "[SSMA_TimeStamp] " & _
                                    "FROM [tblBin]"

            ' A String Value selects LIKE; DBNull.Value, Nothing and non-string values select =.
            For Each spParam As SqlParameter In aspParams
                'Ensure the parameter has a parameter name before adding it to the list.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so it reaches the caller wrapped.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add the WHERE clause condition to the list.
                    If TypeOf spParam.Value Is String Then
                        'Use the LIKE operator for strings.
                        lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        'Use the = operator.
                        lstConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            'Ensure there is at least 1 condition in the list.
            If lstConditions.Count > 0 Then
                'Add the WHERE clause on to the SQL.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' Runs in the caller's transaction, so uncommitted rows written earlier in it are
            ' visible to the search.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The wildcards stay inside the bound values and are never spliced into the SQL
                ' text.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblBin As New clsDttblBin()
                    ' Every match is loaded, in the server's order, because no ORDER BY is added.
                    sdaAdapter.Fill(dttblBin)
                    Return dttblBin
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw

        Catch excError As Exception
            ' Other failures are wrapped with the original as InnerException.
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " _
                         & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' Only lets through column lists such as "[BinDate] DESC, BinTime" for an ORDER BY clause.
    ''' </summary>
    Private Shared Function CheckOrderBy(strOrderBy As String) As String
        ' Each item allows an optional "name." qualifier, then a column name made of word
        ' characters with optional square brackets, then optional whitespace followed by ASC or
        ' DESC. Because \w excludes spaces, quotes, semicolons, hyphens, parentheses and
        ' operators, none of those can appear inside an item.
        Const strItem As String = "(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?"
        ' The ^ and $ anchors require the whole string to be a comma-separated list of items, and
        ' IgnoreCase makes "desc" count as DESC. "[BinDate] DESC, BinTime" passes. "BinDate + 1"
        ' fails on the "+". An empty string fails because an item needs at least one word
        ' character, and Nothing is rejected before the regex runs.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*" & strItem & "(\s*,\s*" & strItem & ")*\s*$", RegexOptions.IgnoreCase) Then
            ' Callers run this inside their own Try, so this exception reaches the outside as the
            ' InnerException of their "Error retrieving data" ApplicationException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' Returns the input unchanged, including any leading or trailing whitespace the pattern
        ' allowed, and the SQL text tolerates that whitespace.
        Return strOrderBy
    End Function

#End Region

End Class
