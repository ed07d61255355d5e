Option Explicit On
Option Infer Off
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPallets

#Region " Retrieve Table Data Methods "

    '---------------------------------------------------------------------------
    ' Get DataTable for tblPallets
    '---------------------------------------------------------------------------

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal intPalletID As Integer) As clsDttblPallets

        ' Every failure below except a thread abort reaches the caller as an
        ' ApplicationException whose InnerException holds the original error. Callers
        ' therefore catch that type rather than SqlException.
        Try
            ' strOrderBy is appended after ORDER BY exactly as given, so it must be a complete
            ' sort list over the selected columns, e.g. "[PalletDate] DESC, [PalletTime]
            ' DESC". An empty or Nothing value leaves "ORDER BY " with nothing after it, and
            ' the query fails. The order only changes the result when more than one row has
            ' this PalletID.
            Dim strSQL As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID ORDER BY " & _
            strOrderBy

            ' Each call opens its own connection from g_strConnectionString. The Using block
            ' disposes it when the Return below leaves the block or when an exception is
            ' thrown, so no connection stays open between calls.
            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()
                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' AddWithValue infers the SQL type from the Integer argument, so @PalletID
                    ' is sent as an int.
                    scVerify.Parameters.AddWithValue("@PalletID", intPalletID)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create data table
                        Dim dtYear As New clsDttblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dtYear)

                        'Return dataset
                        Return dtYear

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets
    '---------------------------------------------------------------------------
    Friend Shared Function GetDataSet() As clsDstblPallets

        ' Errors are wrapped in an ApplicationException with the original as InnerException; a
        ' thread abort is rethrown unchanged.
        Try
            ' There is no WHERE and no ORDER BY, so the data set receives every row of
            ' tblPallets in whatever order SQL Server returns them.
            Dim strSQL As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                ' The adapter fills a table named "tblPallets" inside the data set, and
                ' callers reach the rows through that name.
                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets Sort Order
    '---------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblPallets

        ' Errors are wrapped in an ApplicationException; a thread abort passes through
        ' unchanged.
        Try
            ' All rows are returned, sorted by strOrderBy appended exactly as given. It must
            ' be a valid sort list such as "[PalletID]"; an empty value leaves a bare ORDER BY
            ' and the query fails.
            Dim strSQL As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] ORDER BY " & _
            strOrderBy

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets
    '  o Pass parameters in an array of SqlParameter objects
    '    e.g. dim asp as New SqlParameter("@Param1",value1)
    '  o Does an exact match (=)
    '---------------------------------------------------------------------------
    ' <param name="aspParams">Array of SqlParameter objects ("PName",PValue)</param>
    ' <example>
    '   clsDbtblPallets.GetDataSet( _
    '       New SqlParameter("@Param1",value1), _
    '       New SqlParameter("@Param2",value2))
    '   clsDbtblPallets.GetDataSet(SqlParameterArray)
    ' </example>
    Friend Shared Function GetDataSet( _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

        ' The missing '@' exception thrown inside this Try is caught by the general handler
        ' below and wrapped again. Callers see an outer ApplicationException whose message
        ' ends with that text.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter

            ' One condition per parameter, all joined with AND, so a row must match every
            ' parameter. An empty parameter list adds no WHERE, and every row is returned.
            Dim strWhere As New System.Collections.Generic.List(Of String)

            ' Begin with the basic select statement
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Add any parameters used in the where clause
            ' ie."PName = @PValue"
            For Each aspParam In aspParams
                ' The column name is taken from the parameter name, so the leading '@' is
                ' required both to build the condition and for SqlClient to bind the value.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed from both ends, e.g.
                ' "@PalletStatus" gives "[PalletStatus] = @PalletStatus". The name must match
                ' a tblPallets column or SQL Server rejects the query. A DBNull.Value
                ' parameter matches no rows, because "= NULL" is not true under the default
                ' ANSI_NULLS setting.
                strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Add the where clause if required
            If strWhere.Count > 0 Then strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' The caller's own SqlParameter objects are attached here. A SqlParameter
                    ' can belong to only one command's collection at a time, so the same
                    ' objects cannot be added to another command while attached to this one.
                    scVerify.Parameters.AddRange(aspParams)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function

    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets
    '  o Pass parameters in an array of SqlParameter objects with sort order
    '    e.g. dim asp as New SqlParameter("@Param1",value1)
    '  o Does an exact match (=)
    '---------------------------------------------------------------------------
    ' <param name="aspParams">Array of SqlParameter objects ("PName",PValue)</param>
    ' <example>
    '   clsDbtblPallets.GetDataSet( _
    '       New SqlParameter("@Param1",value1), _
    '       New SqlParameter("@Param2",value2))
    '   clsDbtblPallets.GetDataSet(SqlParameterArray)
    ' </example>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

        ' Errors, including the missing '@' check below, come back as an ApplicationException
        ' wrapping the original.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter

            ' Conditions are joined with AND. With no parameters there is no WHERE, and only
            ' the sort applies.
            Dim strWhere As New System.Collections.Generic.List(Of String)

            ' Begin with the basic select statement
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Add any parameters used in the where clause
            ' ie."PName = @PValue"
            For Each aspParam In aspParams
                ' The leading '@' is required because the column name is derived from the
                ' parameter name.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' "@PalletFinished" becomes "[PalletFinished] = @PalletFinished"; the trimmed
                ' name must be a tblPallets column.
                strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Add the where clause if required
            If strWhere.Count > 0 Then strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' ORDER BY must come after the WHERE clause, so it is appended last. strOrderBy is
            ' used exactly as given and must not be empty.
            strSQL &= " ORDER BY " & strOrderBy

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' The placeholders in the WHERE text are matched to these parameters by
                    ' name, so every name used above has a value here.
                    scVerify.Parameters.AddRange(aspParams)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets
    '  o Pass parameters in an array of SqlParameter objects
    '  o Does a Like comparison if param = string, = value is anything else
    '      " e.g. "PName LIKE @PValue" 
    '-------------------------------------------------------------------------
    ' <param name="aspParams">Array of SqlParameter objects ("PName",PValue)</param>
    ' <example>
    '   clsDbtblPallets.GetDataSet( _
    '       New SqlParameter("@Param1",value1), _
    '       New SqlParameter("@Param2",value2))
    '   clsDbtblPallets.GetDataSet(SqlParameterArray)
    ' </example>
    Friend Shared Function GetDataSetLike( _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

        ' Errors, including the missing '@' check, reach the caller wrapped in an
        ' ApplicationException.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter

            ' Conditions are combined with AND. With no parameters, every row is returned.
            Dim strWhere As New System.Collections.Generic.List(Of String)

            ' Begin with the basic select statement
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Add any parameters used in the where clause
            ' ie."PName = @PValue"
            For Each aspParam In aspParams
                ' The column name comes from the parameter name, so it must start with '@'.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Only a String Value switches to LIKE. The test looks at the value, not
                ' SqlDbType, so a string value gets LIKE whatever type is declared. The caller
                ' puts any wildcards in the value, e.g. "Cod%" matches values starting with
                ' "Cod". A string with no % or _ acts as an exact match.
                If TypeOf aspParam.Value Is String Then
                    strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' Numbers, dates, booleans and DBNull.Value get "=". A DBNull.Value
                    ' parameter returns no rows, because "= NULL" is not true under the
                    ' default ANSI_NULLS setting.
                    strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add the where clause if required
            If strWhere.Count > 0 Then strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' The caller's SqlParameter objects become attached to this command and
                    ' cannot be added to another command while attached here.
                    scVerify.Parameters.AddRange(aspParams)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets
    '  o Pass parameters in an array of SqlParameter objects
    '  o Does a Like comparison if param = string, = value is anything else
    '" e.g. "PName LIKE @PValue" 
    '-------------------------------------------------------------------------
    ' <param name="aspParams">Array of SqlParameter objects ("PName",PValue)</param>
    ' <example>
    '   clsDbtblPallets.GetDataSet( _
    '       New SqlParameter("@Param1",value1), _
    '       New SqlParameter("@Param2",value2))
    '   clsDbtblPallets.GetDataSet(SqlParameterArray)
    ' </example>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

        ' Errors come back as an ApplicationException wrapping the original; a thread abort is
        ' rethrown unchanged.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter

            ' Conditions are joined with AND. No parameters means no WHERE, and the whole
            ' table is returned sorted.
            Dim strWhere As New System.Collections.Generic.List(Of String)

            ' Begin with the basic select statement
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Add any parameters used in the where clause
            ' ie."PName = @PValue"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' A String Value gets LIKE, with wildcards supplied in the value, e.g.
                ' "%Salmon%". Any other value gets "=".
                If TypeOf aspParam.Value Is String Then
                    strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add the where clause if required
            If strWhere.Count > 0 Then strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' The sort is appended after the WHERE clause exactly as given. An empty
            ' strOrderBy leaves a bare ORDER BY and the query fails.
            strSQL &= " ORDER BY " & strOrderBy

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' Parameters bind to the placeholders by name; each object can sit in only
                    ' one command's collection at a time.
                    scVerify.Parameters.AddRange(aspParams)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets
    '  o Pass value for each key field
    '---------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal intPalletID As Integer) As clsDstblPallets

        ' Errors are wrapped in an ApplicationException; a thread abort passes through.
        Try
            ' Filters on the single key column. When no pallet has this ID, the returned data
            ' set holds an empty "tblPallets" table rather than Nothing.
            Dim strSQL As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID"
            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()
                ' AddWithValue sends intPalletID as an int parameter.
                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' Add Parameters to command
                    scVerify.Parameters.AddWithValue("@PalletID", intPalletID)

                    ' Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        ' Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get DataSet for tblPallets
    '  o Pass value for each key field with sort order
    '---------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intPalletID As Integer) As clsDstblPallets

        ' Errors are wrapped in an ApplicationException; a thread abort passes through.
        Try
            ' The key filter comes before ORDER BY, as SQL requires. strOrderBy is appended
            ' exactly as given and must be a non-empty sort list.
            Dim strSQL As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID ORDER BY " & _
            strOrderBy

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()
                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' Add Parameters to command
                    scVerify.Parameters.AddWithValue("@PalletID", intPalletID)

                    ' Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        ' Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get record in tblPallets
    '  o Pass value for each key field
    '---------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal intPalletID As Integer) As clsDstblPallets

        ' Errors are wrapped in an ApplicationException; a thread abort passes through.
        Try
            ' Returns a data set, not a row. When the ID is not found the "tblPallets" table
            ' is empty, so callers check the row count before reading.
            Dim strSQL As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID"
            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()
                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' Add Parameters to command
                    scVerify.Parameters.AddWithValue("@PalletID", intPalletID)

                    ' Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        ' Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetRecord: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get record in tblPallets
    '  o Pass parameters in an array of SqlParameter objects
    '    e.g. dim asp as New SqlParameter("@Param1",value1)
    '  o Does an exact match (=)
    '---------------------------------------------------------------------------
    ' <param name="aspParams">Array of SqlParameter objects ("PName",PValue)</param>
    ' <example>
    '   clsDbtblPallets.GetDataSet( _
    '       New SqlParameter("@Param1",value1), _
    '       New SqlParameter("@Param2",value2))
    '   clsDbtblPallets.GetDataSet(SqlParameterArray)
    ' </example>
    Friend Shared Function GetRecord( _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

        ' Errors, including the missing '@' check, reach the caller wrapped in an
        ' ApplicationException.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter

            ' Every matching row is returned, not just one. With no parameters, the whole
            ' table is returned.
            Dim strWhere As New System.Collections.Generic.List(Of String)

            ' Begin with the basic select statement
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Add any parameters used in the where clause
            ' ie."PName = @PValue"
            For Each aspParam In aspParams
                ' The leading '@' is required because the column name is taken from the
                ' parameter name.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' "@PalletID" becomes "[PalletID] = @PalletID"; the trimmed name must be a
                ' tblPallets column.
                strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Add the where clause if required
            If strWhere.Count > 0 Then strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' These SqlParameter objects stay attached to this command's collection
                    ' and cannot be added to another command while attached.
                    scVerify.Parameters.AddRange(aspParams)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetRecord: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Get record in tblPallets
    '  o Pass parameters in an array of SqlParameter objects
    '  o Does a Like comparison if param = string, = value is anything else
    '      " e.g. "PName LIKE @PValue" 
    '---------------------------------------------------------------------------
    ' <param name="aspParams">Array of SqlParameter objects ("PName",PValue)</param>
    ' <example>
    '   clsDbtblPallets.GetDataSet( _
    '       New SqlParameter("@Param1",value1), _
    '       New SqlParameter("@Param2",value2))
    '   clsDbtblPallets.GetDataSet(SqlParameterArray)
    ' </example>
    Friend Shared Function GetRecordLike( _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

        ' Errors come back as an ApplicationException wrapping the original.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter

            ' Conditions are joined with AND, and every matching row is returned. No
            ' parameters means the whole table.
            Dim strWhere As New System.Collections.Generic.List(Of String)

            ' Begin with the basic select statement
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Add any parameters used in the where clause
            ' ie."PName = @PValue"
            For Each aspParam In aspParams
                ' The column name is derived from the parameter name, so it must start with
                ' '@'.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' A String Value gets LIKE, with wildcards in the value, e.g. "A%". Other
                ' values, including DBNull.Value, get "=", and a DBNull.Value condition
                ' matches nothing.
                If TypeOf aspParam.Value Is String Then
                    strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add the where clause if required
            If strWhere.Count > 0 Then strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scVerifyYear As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scVerifyYear.Open()

                Using scVerify As New System.Data.SqlClient.SqlCommand(strSQL, scVerifyYear)

                    ' Parameters bind to the placeholders by name; an object already attached
                    ' to another command cannot be added here.
                    scVerify.Parameters.AddRange(aspParams)

                    'Create a DataAdapter & DataSet
                    Using sdaTableAdapter As New SqlDataAdapter(scVerify)

                        ' Create new, untyped dataset
                        Dim dstblPallets As New clsDstblPallets

                        'Fill DataSet
                        sdaTableAdapter.Fill(dstblPallets, "tblPallets")

                        'Return dataset
                        Return dstblPallets

                    End Using

                End Using

                scVerifyYear.Close()

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetRecord: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

    End Function

#End Region

#Region " Retrieve Row Data Methods "

    '---------------------------------------------------------------------------
    ' Get DataRow for tblPallets - 1 record
    '---------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDrtblPallets

        ' Stays Nothing when the query returns no rows, so callers must test for Nothing
        ' before using the result.
        Dim drvData As clsDrtblPallets = Nothing

        ' Only the first row is kept. With no WHERE and no ORDER BY, the query does not
        ' determine which row comes first.
        Try
            ' Create load command
            Dim strSQL As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' scConnection belongs to the caller and is not disposed here. Fill opens a closed
            ' connection and closes it afterwards, but leaves an already open one open. If the
            ' caller has begun a SqlTransaction on it, this command is not enlisted in that
            ' transaction and SqlClient rejects it.
            Using scLoad As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)

                ' Create data adapter
                Using sdaLoad As New SqlDataAdapter(scLoad)

                    ' Create new, untyped data table
                    Using dtLoad As New clsDttblPallets

                        ' Load the DataTable
                        sdaLoad.Fill(dtLoad)

                        ' Is the row within bounds?
                        If dtLoad.Rows.Count > 0 Then

                            ' Assign the record
                            drvData = CType(dtLoad.Rows(0), clsDrtblPallets)

                        End If

                    End Using

                End Using

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataRow: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

        ' Return data row object
        Return drvData

    End Function
    '---------------------------------------------------------------------------
    ' Get DataRow for tblPallets - 1 record
    '  o Pass parameters in an array of SqlParameter objects
    '    e.g. dim asp as New SqlParameter("@Param1",value1)
    '  o Does an exact match (=)
    '---------------------------------------------------------------------------
    ' <param name="scConnection">Open Connection object</param>
    ' <param name="aspParams">Array of SqlParameter objects ("PName",PValue)</param>
    ' <example>
    '   clsDbtblPallets.GetDataSet( _
    '       New SqlParameter("@Param1",value1), _
    '       New SqlParameter("@Param2",value2))
    '   clsDbtblPallets.GetDataSet(SqlParameterArray)
    ' </example>
    Friend Shared Function GetDataRow( _
        ByVal scConnection As System.Data.SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDrtblPallets

        ' Stays Nothing when no row matches, so callers must test for Nothing.
        Dim drvData As clsDrtblPallets = Nothing

        ' Only the first matching row is returned. With no ORDER BY, the query does not
        ' determine which row that is when several match. The cast to clsDrtblPallets throws
        ' if the table yields another row type, and that error is wrapped below.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter

            ' Conditions are joined with AND. With no parameters, the first row of the whole
            ' table is returned.
            Dim strWhere As New System.Collections.Generic.List(Of String)

            ' Begin with the basic select statement
            strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Add any parameters used in the where clause
            ' ie."PName = @PValue"
            For Each aspParam In aspParams
                ' The leading '@' is required because the column name is derived from the
                ' parameter name. This error is caught and wrapped again by the handler below.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' "@PalletID" becomes "[PalletID] = @PalletID"; the trimmed name must be a
                ' tblPallets column. A DBNull.Value parameter matches no row, so the result is
                ' Nothing.
                strWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Add the where clause if required
            If strWhere.Count > 0 Then strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Create load command
            Using scLoad As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)

                ' Add any parameters to load statement
                scLoad.Parameters.AddRange(aspParams)

                ' Create data adapter
                Using sdaLoad As New SqlDataAdapter(scLoad)

                    ' Create new, untyped data table
                    Using dtLoad As New clsDttblPallets

                        ' Load the DataTable
                        sdaLoad.Fill(dtLoad)

                        ' Is the row within bounds?
                        If dtLoad.Rows.Count > 0 Then

                            ' Assign the record
                            drvData = CType(dtLoad.Rows(0), clsDrtblPallets)

                        End If

                    End Using

                End Using

            End Using

        Catch Exp As System.Threading.ThreadAbortException

            '---------------------------------------------
            ' Do Nothing, this is an ASP.Net generated
            ' exception used to force the server to stop
            '---------------------------------------------
            Throw

        Catch Exp As Exception

            '-------------------------------
            ' Raise an application exception
            '-------------------------------
            Throw New ApplicationException( _
                "clsDbtblPallets.GetDataRow: Error retrieving data from table ""tblPallets"": " & _
                 Exp.Message, Exp)

        End Try

        ' Return data row object
        Return drvData

    End Function

#End Region

End Class
