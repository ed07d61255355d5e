Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblBin
    '''<Summary>
    '''Retrieves data from table "tblBin" and fill data into class object clsDttblBin
    '''</Summary>
    '''<Param name="strOrderBy">Column(s) to sort by</Param>
    '''<Param name="scConnection">SqlConnection object</Param>
    '''<Param name="stTransaction">SqlTransaction object, if no transaction pending, pass Nothing</Param>
    ''' <param name="aspParams">Variable number of SqlParameter objects, one per column to search. <BR/>
    ''' Leading "@" in parameter names is required. String values are matched with LIKE.
    ''' </param>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbtblBin.clsDttblBin
        ' Builds one condition per parameter, joins them with AND, then appends strOrderBy
        ' exactly as given. strOrderBy must therefore be non-empty sort text such as
        ' "[BinDate] DESC, [BinID]"; an empty value leaves a bare ORDER BY and the query fails
        ' inside Fill. The connection may be closed, because Fill opens and closes it itself.
        ' When a transaction is passed, the connection must be the open one that transaction
        ' belongs to.
        Try
            ' Declare table object to retrieve data;
            Dim dtCurrTable As clsDttblBin
            ' Instantiate list of strings to hold SQL search expressions
            Dim arrConditions As New Collections.Generic.List(Of String)
            ' Begin with basic SELECT statement
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Add WHERE clause to SELECT command
            For Each aspParam As SqlParameter In aspParams
                ' This exception is raised inside the Try, so the caller receives it wrapped
                ' in a second ApplicationException carrying the method label. The check stops
                ' at the first bad name.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' The runtime type of Value picks the operator. A String uses LIKE, so % and _
                ' in the value act as wildcards, and a string without them behaves as an exact
                ' match. Numbers, dates, DBNull and Nothing fall through to =.
                If TypeOf (aspParam.Value) Is String Then
                    ' The parameter name doubles as the column name: "@BinMark" with value
                    ' "A%" gives "[BinMark] LIKE @BinMark". Trim strips '@' from both ends, so
                    ' what remains must spell a tblBin column exactly or the query fails.
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' A DBNull.Value gives "= NULL", which matches no rows under the default
                    ' ANSI_NULLS setting. A Value of Nothing is not sent at all, and the query
                    ' fails for a missing parameter.
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            ' With no parameters no WHERE is added, and every row of tblBin is returned in the
            ' requested order.
            If arrConditions.Count > 0 Then
                ' Two parameters give " WHERE [BinMark] LIKE @BinMark AND [BinSheetID] =
                ' @BinSheetID". Conditions keep the order of aspParams, and all must hold for
                ' a row to match.
                strSQL &= " WHERE " & Join(arrConditions.ToArray, " AND ")
            End If
            ' Add ORDER BY clause to SELECT command
            strSQL &= " ORDER BY " & strOrderBy
            ' Instantiate SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scCommand.Parameters.AddRange(aspParams)
                ' Instantiate SqlDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Instantiate new table to retrieve data;
                    dtCurrTable = New clsDttblBin
                    ' Fill table
                    sdaAdapter.Fill(dtCurrTable)
                End Using
            End Using
            ' Return table
            GetDataTableLikeSort = dtCurrTable
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" and fills data into class object clsDttblBin
    '''</Summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    '''<Param name="stTransaction">SqlTransaction object, if no transaction pending, pass Nothing</Param>
    ''' <param name="intBinID" >Value of column BinID to search for</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinID As Integer) As clsDbtblBin.clsDttblBin
        ' Returns an empty table, not Nothing, when no row has this BinID.
        ' ThreadAbortException is caught first so it passes through unwrapped. Every other
        ' failure, including SQL errors from Fill, surfaces as ApplicationException with the
        ' original as InnerException.
        Try
            ' Declare table object to retrieve data;
            Dim dtCurrTable As clsDttblBin
            ' Define SELECT command text
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"
            ' Instantiate SqlCommand object
            Using scParams As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scParams.Parameters.AddWithValue("@BinID", intBinID)
                ' Instantiate SqlDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scParams)
                    ' Instantiate new table to retrieve data;
                    dtCurrTable = New clsDttblBin
                    ' Fill table
                    sdaAdapter.Fill(dtCurrTable)
                End Using
            End Using
            ' Return table
            GetDataTable = dtCurrTable
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" and fills data into class object clsDttblBin <br/> 
    ''' User can specify sort column
    '''</Summary>
    '''<Param name="strOrderBy">Column(s) to sort by</Param>
    '''<Param name="scConnection">SqlConnection object</Param>
    '''<Param name="stTransaction">SqlTransaction object, if no transaction pending, pass Nothing</Param>
    ''' <param name="intBinID" >Value of column BinID to search for</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinID As Integer) As clsDbtblBin.clsDttblBin
        ' Same lookup as GetDataTable, with strOrderBy placed verbatim after ORDER BY. It must
        ' be valid sort text even though the filter is a single BinID; empty text makes the
        ' query fail.
        Try
            ' Declare table object to retrieve data;
            Dim dtCurrTable As clsDttblBin
            ' Define SELECT command text
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID ORDER BY " & strOrderBy
            ' Instantiate SqlCommand object
            Using scParams As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scParams.Parameters.AddWithValue("@BinID", intBinID)
                ' Instantiate SqlDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scParams)
                    ' Instantiate new table to retrieve data;
                    dtCurrTable = New clsDttblBin
                    ' Fill table
                    sdaAdapter.Fill(dtCurrTable)
                End Using
            End Using
            ' Return table
            GetDataTableSort = dtCurrTable
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" and fills dataset variable <br/> 
    '''</Summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    '''<Param name="stTransaction">SqlTransaction object, if no transaction pending, pass Nothing</Param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblBin
        ' Loads every row of tblBin into the table named "tblBin" of a new clsDstblBin.
        ' Passing that name to Fill makes it load the dataset's table of that name instead of
        ' adding one called "Table".
        Try
            ' Define SELECT text
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Instantiate SqlCommand object
            Using scParams As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scParams)
                    '  Instantiate the DataSet variable
                    GetDataSet = New clsDstblBin
                    ' Fill dataset (Using Base Class)
                    sdaAdapter.Fill(GetDataSet, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" and fills dataset variable <br/> 
    ''' User can specify sort column
    '''</Summary>
    '''<Param name="strOrderBy">Column(s) to sort by</Param>
    '''<Param name="scConnection">SqlConnection object</Param>
    '''<Param name="stTransaction">SqlTransaction object, if no transaction pending, pass Nothing</Param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblBin
        ' Same as GetDataSet, sorted by strOrderBy inserted verbatim. Empty text leaves a bare
        ' ORDER BY, and the query fails and is wrapped in ApplicationException.
        Try
            ' Define SELECT text
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] ORDER BY " & strOrderBy
            ' Instantiate SqlCommand object
            Using scParams As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scParams)
                    '  Instantiate the DataSet variable
                    GetDataSetSort = New clsDstblBin
                    ' Fill dataset (Using Base Class)
                    sdaAdapter.Fill(GetDataSetSort, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" based on where clause and fills dataset variable <br/> 
    '''</Summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    ''' <param name="stTransaction" >SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="aspParams">Variable number of SqlParameter objects, one per column to search</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin
        ' Exact-match counterpart of GetDataSetLike. Every parameter, strings included, is
        ' compared with =, so % and _ in a value are literal characters.
        Try
            ' Instantiate list of strings to hold SQL search expressions
            Dim arrConditions As New Collections.Generic.List(Of String)
            ' Begin with basic SELECT statement
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Add WHERE clause to SELECT command
            For Each aspParam As SqlParameter In aspParams
                ' Raised inside the Try, so it reaches the caller wrapped in a second
                ' ApplicationException.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' "@BinSheetID" with value 12 gives "[BinSheetID] = @BinSheetID". The name
                ' after '@' must be an exact tblBin column.
                arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next
            ' No parameters means no WHERE clause, so the whole table is loaded.
            If arrConditions.Count > 0 Then
                ' The same SqlParameter objects are then added to the command. An instance
                ' already held by another command's parameter collection is rejected, so each
                ' call needs its own parameter objects.
                strSQL &= " WHERE " & Join(arrConditions.ToArray, " AND ")
            End If
            ' Instantiate SQLCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scCommand.Parameters.AddRange(aspParams)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Instantiate DataSet 
                    GetDataSet = New clsDstblBin
                    ' Fill the DataSet (Using the SQLDataAdapter's Base class)
                    sdaAdapter.Fill(GetDataSet, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" based on where clause and fills dataset variable <br/> 
    ''' User can sort column
    '''</Summary>
    '''<Param name="strOrderBy">Column(s) to sort by</Param>
    '''<Param name="scConnection">SqlConnection object</Param>
    ''' <param name="stTransaction" >SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="aspParams">Variable number of SqlParameter objects, one per column to search</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin
        ' Same exact-match filtering as the ParamArray GetDataSet, plus strOrderBy appended
        ' verbatim. It must be non-empty sort text.
        Try
            ' Instantiate list of strings to hold SQL search expressions
            Dim arrConditions As New Collections.Generic.List(Of String)
            ' Begin with basic SELECT statement
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Add WHERE clause to SELECT command
            For Each aspParam As SqlParameter In aspParams
                ' Raised inside the Try, so it reaches the caller wrapped in a second
                ' ApplicationException.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Strings are compared with = here too; wildcards in a value are not expanded.
                arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next
            ' With no parameters every row is returned, sorted by strOrderBy.
            If arrConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(arrConditions.ToArray, " AND ")
            End If
            ' Add ORDER BY clause to SELECT command
            strSQL &= " ORDER BY " & strOrderBy
            ' Instantiate SQLCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scCommand.Parameters.AddRange(aspParams)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Instantiate DataSet 
                    GetDataSetSort = New clsDstblBin
                    ' Fill the DataSet (Using the SQLDataAdapter's Base class)
                    sdaAdapter.Fill(GetDataSetSort, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" based on where clause and fills dataset variable <br/> 
    ''' </summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    ''' <param name="stTransaction">SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="aspParams">Variable number of SqlParameter objects, one per column to search; string values are matched with LIKE</param>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin
        ' Same condition building as GetDataTableLikeSort but without ORDER BY, so row order
        ' is whatever SQL Server returns.
        Try
            ' Instantiate list of strings to hold SQL search expressions
            Dim arrConditions As New Collections.Generic.List(Of String)
            ' Begin with basic SELECT statement
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Add WHERE clause to SELECT command
            For Each aspParam As SqlParameter In aspParams
                ' Raised inside the Try, so it reaches the caller wrapped in a second
                ' ApplicationException.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

                ' A String value uses LIKE with wildcards live; any other type, DBNull
                ' included, uses =.
                If TypeOf (aspParam.Value) Is String Then
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            ' No parameters means no WHERE clause, so the whole table is loaded.
            If arrConditions.Count > 0 Then
                ' The parameter objects are added to the command below. Each call needs
                ' instances not already held by another command.
                strSQL &= " WHERE " & Join(arrConditions.ToArray, " AND ")
            End If
            ' Instantiate SQLCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scCommand.Parameters.AddRange(aspParams)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Instantiate DataSet 
                    GetDataSetLike = New clsDstblBin
                    ' Fill the DataSet (Using the SQLDataAdapter's Base class)
                    sdaAdapter.Fill(GetDataSetLike, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    ''' <summary>
    ''' Retrieves data from table "tblBin" based on where clause and fills dataset variable
    ''' User can sort column
    ''' </summary>
    ''' <param name="strOrderBy">Column(s) to sort by</param>
    ''' <param name="scConnection">SqlConnection object</param>
    ''' <param name="stTransaction">SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="aspParams">Variable number of SqlParameter objects, one per column to search; string values are matched with LIKE</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin
        ' Dataset form of GetDataTableLikeSort: String values match with LIKE, others with =,
        ' then strOrderBy is appended verbatim.
        Try
            ' Instantiate list of strings to hold SQL search expressions
            Dim arrConditions As New Collections.Generic.List(Of String)
            ' Begin with basic SELECT statement
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Add WHERE clause to SELECT command
            For Each aspParam As SqlParameter In aspParams
                ' Raised inside the Try, so it reaches the caller wrapped in a second
                ' ApplicationException.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' A String value uses LIKE with wildcards live; any other type, DBNull
                ' included, uses =.
                If TypeOf (aspParam.Value) Is String Then
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            ' With no parameters every row is returned, sorted by strOrderBy.
            If arrConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(arrConditions.ToArray, " AND ")
            End If
            ' Add ORDER BY clause to SELECT command
            strSQL &= " ORDER BY " & strOrderBy
            ' Instantiate SQLCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scCommand.Parameters.AddRange(aspParams)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Instantiate DataSet 
                    GetDataSetLikeSort = New clsDstblBin
                    ' Fill the DataSet (Using the SQLDataAdapter's Base class)
                    sdaAdapter.Fill(GetDataSetLikeSort, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" based on ID and fills dataset variable <br/> 
    '''</Summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    ''' <param name="stTransaction" >SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="intBinID" >Value of column BinID to search for</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinID As Integer) As clsDstblBin
        ' Returns a dataset whose "tblBin" table is empty when no row has this BinID.
        Try
            ' Define SELECT text
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"
            ' Instantiate SQLCommand object
            Using scParams As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameter
                scParams.Parameters.AddWithValue("@BinID", intBinID)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scParams)
                    ' Instantiate the DataSet variable
                    GetDataSet = New clsDstblBin
                    ' Fill dataset (Using Base Class)
                    sdaAdapter.Fill(GetDataSet, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" based on ID and fills dataset variable <br/> 
    ''' </summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    ''' <param name="stTransaction" >SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="intBinID" >Value of column BinID to search for</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinID As Integer) As clsDstblBin
        ' Runs the same query as GetDataSet by BinID; the result has an empty "tblBin" table
        ' when nothing matches.
        Try
            ' Define SELECT text
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"
            ' Instantiate SQLCommand object
            Using scParams As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameter
                scParams.Parameters.AddWithValue("@BinID", intBinID)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scParams)
                    ' Instantiate the DataSet variable
                    GetRecord = New clsDstblBin
                    ' Fill dataset (Using Base Class)
                    sdaAdapter.Fill(GetRecord, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" based on where clause and fills dataset variable <br/> 
    ''' "Where" clause must uniquly match a record.
    '''</Summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    ''' <param name="stTransaction" >SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="aspParams">Variable number of SqlParameter objects, one per column to search</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin
        ' Nothing here checks uniqueness. Every matching row is loaded, none gives an empty
        ' table, and no parameters loads the whole table.
        Try
            ' Instantiate list of strings to hold SQL search expressions
            Dim arrConditions As New Collections.Generic.List(Of String)
            ' Begin with basic SELECT statement
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Add WHERE clause to SELECT command
            For Each aspParam As SqlParameter In aspParams
                ' Raised inside the Try, so it reaches the caller wrapped in a second
                ' ApplicationException.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Strings are compared with =, so % and _ are literal.
                arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next
            ' No parameters means no WHERE clause, so all rows are returned.
            If arrConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(arrConditions.ToArray, " AND ")
            End If
            ' Instantiate SQLCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scCommand.Parameters.AddRange(aspParams)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Instantiate DataSet 
                    GetRecord = New clsDstblBin
                    ' Fill the DataSet (Using the SQLDataAdapter's Base class)
                    sdaAdapter.Fill(GetRecord, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    '''<Summary>
    ''' Retrieves data from table "tblBin" based on where clause and fills dataset variable <br/> 
    ''' </summary>
    '''<Param name="scConnection">SqlConnection object</Param>
    ''' <param name="stTransaction" >SqlTransaction object, if no transaction pending, pass Nothing</param>
    ''' <param name="aspParams">Variable number of SqlParameter objects, one per column to search; string values are matched with LIKE</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin
        ' LIKE variant of GetRecord. A pattern such as "A%" can match many rows, and all of
        ' them are loaded.
        Try
            ' Instantiate list of strings to hold SQL search expressions
            Dim arrConditions As New Collections.Generic.List(Of String)
            ' Begin with basic SELECT statement
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Add WHERE clause to SELECT command
            For Each aspParam As SqlParameter In aspParams
                ' Raised inside the Try, so it reaches the caller wrapped in a second
                ' ApplicationException.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' A String value uses LIKE with wildcards live; any other type, DBNull
                ' included, uses =.
                If TypeOf (aspParam.Value) Is String Then
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    arrConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            ' No parameters means no WHERE clause, so all rows are returned.
            If arrConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(arrConditions.ToArray, " AND ")
            End If
            ' Instantiate SQLCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                scCommand.Parameters.AddRange(aspParams)
                ' Instantiate SQLDataAdapter object
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Instantiate DataSet 
                    GetRecordLike = New clsDstblBin
                    ' Fill the DataSet (Using the SQLDataAdapter's Base class)
                    sdaAdapter.Fill(GetRecordLike, "tblBin")
                End Using
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Function
    ''' <summary>
    ''' Retrieves all data from table "tblBin" into the given DataSet, using a new connection
    ''' </summary>
    ''' <param name="dsDataSet">DataSet: Resulting DataSet</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        ' Opens its own connection from mdlDeclaration.g_strConnectionString, so it runs
        ' outside any caller transaction and sees only committed data of other sessions. Rows
        ' go into the caller's table "tblBin": existing rows stay, and where that table has a
        ' primary key, rows with the same key are refreshed rather than duplicated. A Nothing
        ' dataset makes Fill fail, and the error is wrapped in ApplicationException.
        Try
            ' Define SELECT command text
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            ' Instantiate new SQLConnection object
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                ' Open connection
                scConnection.Open()
                ' Instantiate new SQLCommand object
                Using scDbCommand As New SqlCommand(strSQL, scConnection)
                    ' Instantiate new SQLDataAdapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scDbCommand)
                        ' Fill dataset
                        sdaDataAdapter.Fill(dsDataSet, "tblBin")
                    End Using
                End Using
                ' Close connection
                scConnection.Close()
            End Using
        Catch objException As ThreadAbortException
            ' Rethrow ThreadAbortException
            Throw
        Catch objException As Exception
            ' Raise new ApplicationException
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " & objException.Message, objException)
        End Try
    End Sub

End Class
