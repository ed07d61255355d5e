Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial NotInheritable Class clsDbtblBoatTrip

#Region "Methods"
    ' Methods to get data from the database
#Region "GetDataTable"
    ''' <summary>
    ''' Returns a populated datatable based on a SELECT query
    ''' </summary>
    ''' <returns>clsDttblBoatTrip</returns>
    ''' <remarks>
    ''' Programmers may  required to edit this function manually
    ''' </remarks>
    Friend Shared Function GetDataTable( _
            ByVal intfldBoatTripSheetID As Integer, _
            ByVal intfldBoatTripBoatID As Integer) As clsDttblBoatTrip

        Try
            ' Both key values are bound as parameters and never enter the SQL text. When no row
            ' matches, an empty table is returned and nothing is thrown.
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue with an Integer binds the parameter as SQL int.
                    scCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                    scCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dttblTemp As New clsDttblBoatTrip()
                        sdaDataAdapter.Fill(dttblTemp)
                        ' Returning from inside the Using blocks disposes the adapter, the command
                        ' and the connection on the way out, so the connection is closed on this
                        ' path as well.
                        Return dttblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so the handler below does not wrap it. The
            ' runtime would raise it again at the end of any handler anyway.
            Throw
        Catch ex As Exception
            ' Every other failure, including the exceptions thrown on purpose inside this Try,
            ' reaches the caller as an ApplicationException with the original kept as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataTable(intfldBoatTripSheetID, intfldBoatTripBoatID)


    ''' <summary>
    ''' Returns a populated datatable based on a SELECT query with a custom ORDER BY	
    ''' </summary>
    ''' <param name="strOrderBy">A custom ORDER BY clause without the words "ORDER BY"</param>
    ''' <returns>clsDttblBoatTrip</returns>
    ''' <remarks>
    ''' Programmers may  required to edit this function manually
    ''' </remarks>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal intfldBoatTripSheetID As Integer, _
            ByVal intfldBoatTripBoatID As Integer) As clsDttblBoatTrip

        Try
            ' The pattern admits only letters, digits, underscore, brackets, dots, whitespace and
            ' commas. So "[fldBoatTripTemp] DESC, [fldBoatTripBoatID]" passes, and any text with a
            ' quote, semicolon, dash or parenthesis is refused, and reaches the caller as an
            ' ApplicationException. Nothing or an empty string sorts by the primary key.
            If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
                ' This ArgumentException is raised inside the Try, so the caller gets it wrapped
                ' in an ApplicationException, not as an ArgumentException.
                Throw New ArgumentException("Invalid ORDER BY clause: " + strOrderBy)
            End If
            ' The checked text is appended unchanged, so it must name columns of tblBoatTrip or
            ' the server refuses the query.
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatTripSheetID], [fldBoatTripBoatID]", strOrderBy)
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                    scCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dttblTemp As New clsDttblBoatTrip()
                        sdaDataAdapter.Fill(dttblTemp)
                        Return dttblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataTableSort(strOrderBy, intfldBoatTripSheetID, intfldBoatTripBoatID)
#End Region

#Region "GetDataSet"
    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query
    ''' </summary>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet() As clsDstblBoatTrip

        Try
            ' There is no WHERE clause, so every row of tblBoatTrip is read into memory.
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        ' Giving the name "tblBoatTrip" makes Fill load the rows into the data set
                        ' table of that name, not into a default table called "Table".
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSet()


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with a custom ORDER BY	
    ''' </summary>
    ''' <param name="strOrderBy">A custom ORDER BY clause without the words "ORDER BY"</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblBoatTrip

        Try
            ' The order text is checked before the connection opens, so a refused clause never
            ' reaches the server.
            If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
                Throw New ArgumentException("Invalid ORDER BY clause: " + strOrderBy)
            End If
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatTripSheetID], [fldBoatTripBoatID]", strOrderBy)
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSetSort(strOrderBy)


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with an SQL WHERE clause
    ''' </summary>
    ''' <param name="aspParams">Parameters to use in filtering supplied in the order of the WHERE clause</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks>
    ''' This method allows you to supply a list of parameters which will be used to filter the data
    ''' returned by the SELECT query.  The command is built dynamically based on the properties of 
    ''' the parameters you supply.  Each parameter name matches a column name in your table and is
    ''' preceded by the prefix "@".  Each parameter is included in the WHERE clause of the SELECT
    ''' statement and contatenated with an AND operator.
    ''' Sample usage:
    ''' clsDbtblBoatTrip.GetDataSet(New SqlParameter("@LastName", "PaPa"), New SqlParameter("@IsActive", True))
    ''' which produces the following query:
    ''' SELECT [Col1], [Col2] FROM [tblBoatTrip] WHERE [LastName] = @LastName AND [IsActive] = @IsActive
    ''' This method always requires parameters.  If you want to run a query with no parameters you should
    ''' use clsDbtblBoatTrip.GetDataSet() instead
    ''' </remarks>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As clsDstblBoatTrip

        Try
            Dim strWhere As New List(Of String)

            ' The WHERE clause is built only from the parameter names. The values themselves
            ' travel as parameters.
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParam As SqlParameter In aspParams

                ' This check runs before any connection opens, so one bad name stops the whole
                ' call. The outer handler then wraps this ApplicationException in a second one.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' The column name is the parameter name with every leading and trailing '@'
                ' removed, put in brackets. For example "@fldBoatTripNoPots" gives
                ' "[fldBoatTripNoPots] = @fldBoatTripNoPots", so each name must match a column of
                ' tblBoatTrip.
                strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] = " + spParam.ParameterName)

            Next spParam

            ' With no parameters, no WHERE is added and every row comes back. Two parameters give
            ' " WHERE [fldBoatTripBoatID] = @fldBoatTripBoatID AND [fldBoatTripNoPots] =
            ' @fldBoatTripNoPots".
            If strWhere.Count > 0 Then strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' A SqlParameter can belong to only one parameter collection at a time, so an
                    ' instance already attached to another command raises an error here. A
                    ' parameter whose Value is Nothing is not sent, and the server then reports it
                    ' as not supplied. DBNull.Value is sent, but "= NULL" matches no row under the
                    ' default ANSI_NULLS setting.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSet(aspParams)


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with an SQL WHERE clause and a custom ORDER BY
    ''' </summary>
    ''' <param name="strOrderBy">A custom ORDER BY clause without the words "ORDER BY"</param>
    ''' <param name="aspParams">Parameters to use in filtering supplied in the order of the WHERE clause</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks>
    ''' This method allows you to supply a list of parameters which will be used to filter the data
    ''' returned by the SELECT query.  The command is built dynamically based on the properties of 
    ''' the parameters you supply.  Each parameter name matches a column name in your table and is
    ''' preceded by the prefix "@".  Each parameter is included in the WHERE clause of the SELECT
    ''' statement and contatenated with an AND operator.
    ''' Sample usage:
    ''' clsDbtblBoatTrip.GetDataSetSort("[LastName]", New SqlParameter("@LastName", "PaPa"), New SqlParameter("@IsActive", True))
    ''' which produces the following query:
    ''' SELECT [Col1], [Col2] FROM [tblBoatTrip] WHERE [LastName] = @LastName AND [IsActive] = @IsActive ORDER BY [LastName]
    ''' This method always requires parameters.  If you want to run a query with no parameters you should
    ''' use clsDbtblBoatTrip.GetDataSet() instead
    ''' </remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDstblBoatTrip

        Try
            Dim strWhere As New List(Of String)

            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' The same column and name rule as the unsorted version applies, with "=" for
                ' every parameter.
                strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] = " + spParam.ParameterName)

            Next spParam

            If strWhere.Count > 0 Then strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")

            ' The order text is checked only after the WHERE clause is built, so a bad parameter
            ' name is reported before a bad ORDER BY.
            If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
                Throw New ArgumentException("Invalid ORDER BY clause: " + strOrderBy)
            End If
            ' ORDER BY is appended after WHERE, which the SQL grammar requires.
            strSQL += " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatTripSheetID], [fldBoatTripBoatID]", strOrderBy)
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The SQL text names exactly the parameters added here, so every name in the
                    ' clause has a matching value.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSetSort(strOrderBy, aspParams)


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with an SQL WHERE clause and relational operator
    ''' </summary>
    ''' <param name="aspParams">Parameters to use in filtering supplied in the order of the WHERE clause</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks>
    ''' This method allows you to supply a list of parameters which will be used to filter the data
    ''' returned by the SELECT query.  The command is built dynamically based on the properties of 
    ''' the parameters you supply.  Each parameter name matches a column name in your table and is
    ''' preceded by the prefix "@".  Each parameter is included in the WHERE clause of the SELECT
    ''' statement.  If the parameter's value is a string type then the relational operator used
    ''' with it's WHERE clause entry is the LIKE operator, otherwise the "=" operator is used. All of the
    ''' WHERE clause criteria are concatenated together using the "AND" operator.
    ''' Sample usage:
    ''' clsDbtblBoatTrip.GetDataSetLike(New SqlParameter("@LastName", "%PaPa%"), New SqlParameter("@IsActive", True))
    ''' which produces the following query:
    ''' SELECT [Col1], [Col2] FROM [tblBoatTrip] WHERE [LastName] LIKE @LastName AND [IsActive] = @IsActive
    ''' This method always requires parameters.  If you want to run a query with no parameters you should
    ''' use clsDbtblBoatTrip.GetDataSet() instead
    ''' </remarks>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As clsDstblBoatTrip

        Try
            Dim strWhere As New List(Of String)

            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' The choice follows the .NET type of Value, not the column type. A String always
                ' gets LIKE, so "5" passed for a numeric column is compared with LIKE. Any other
                ' value, DBNull included, gets "=".
                If TypeOf spParam.Value Is String Then
                    ' Under LIKE, the characters '%', '_' and '[' inside the value act as pattern
                    ' characters, and a value without them behaves like equality. For example
                    ' "Full%" matches every row whose column starts with "Full".
                    strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] LIKE " + spParam.ParameterName)
                Else
                    strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] = " + spParam.ParameterName)
                End If
            Next spParam

            ' With no parameters, no WHERE is added and every row is returned.
            If strWhere.Count > 0 Then strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSetLike(aspParams)


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with an SQL WHERE clause, relational operator and custom ORDER BY
    ''' </summary>
    ''' <param name="strOrderBy">A custom ORDER BY clause without the words "ORDER BY"</param>
    ''' <param name="aspParams">Parameters to use in filtering supplied in the order of the WHERE clause</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks>
    ''' This method allows you to supply a list of parameters which will be used to filter the data
    ''' returned by the SELECT query.  The command is built dynamically based on the properties of 
    ''' the parameters you supply.  Each parameter name matches a column name in your table and is
    ''' preceded by the prefix "@".  Each parameter is included in the WHERE clause of the SELECT
    ''' statement.  If the parameter's value is a string type then the relational operator used
    ''' with it's WHERE clause entry is the LIKE operator, otherwise the "=" operator is used. All of the
    ''' WHERE clause criteria are concatenated together using the "AND" operator.
    ''' Sample usage:
    ''' clsDbtblBoatTrip.GetDataSetLikeSort("[LastName]", New SqlParameter("@LastName", "%PaPa%"), New SqlParameter("@IsActive", True))
    ''' which produces the following query:
    ''' SELECT [Col1], [Col2] FROM [tblBoatTrip] WHERE [LastName] LIKE @LastName AND [IsActive] = @IsActive ORDER BY [LastName]
    ''' This method always requires parameters.  If you want to run a query with no parameters you should
    ''' use clsDbtblBoatTrip.GetDataSet() instead
    ''' </remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDstblBoatTrip

        Try
            Dim strWhere As New List(Of String)

            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' The same String rule as GetDataSetLike decides between LIKE and "=".
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] LIKE " + spParam.ParameterName)
                Else
                    strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] = " + spParam.ParameterName)
                End If
            Next spParam

            If strWhere.Count > 0 Then strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")

            ' This check comes after the WHERE loop, so parameter name errors are reported first.
            If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
                Throw New ArgumentException("Invalid ORDER BY clause: " + strOrderBy)
            End If
            strSQL += " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatTripSheetID], [fldBoatTripBoatID]", strOrderBy)
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSetLikeSort(strOrderBy, aspParams)


    ''' <summary>
    ''' Returns a dataset containing a single record based on a SELECT query with a WHERE clause designed to return a single record
    ''' </summary>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet( _
            ByVal intfldBoatTripSheetID As Integer, _
            ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip

        Try
            ' This is the same key lookup as GetDataTable, but the rows go into the data set table
            ' named "tblBoatTrip".
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                    scCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip()
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSet(intfldBoatTripSheetID, intfldBoatTripBoatID)


    ''' <summary>
    ''' Returns a dataset containing a single record based on a SELECT query with a WHERE clause designed to return a single record and a custom ORDER BY clause
    ''' </summary>
    ''' <param name="strOrderBy">A custom ORDER BY clause without the words "ORDER BY"</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal intfldBoatTripSheetID As Integer, _
            ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip

        Try
            ' The order text is checked before the connection opens.
            If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
                Throw New ArgumentException("Invalid ORDER BY clause: " + strOrderBy)
            End If
            ' The key filter and the sort share one statement. The keys are bound and only the
            ' order text is concatenated.
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatTripSheetID], [fldBoatTripBoatID]", strOrderBy)
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                    scCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip()
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetDataSetSort(ByVal strOrderBy As String, intfldBoatTripSheetID, intfldBoatTripBoatID)


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with a WHERE clause designed to return a single record
    ''' </summary>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord( _
            ByVal intfldBoatTripSheetID As Integer, _
            ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip

        Try
            ' This runs the same statement with the same keys as GetDataSet. Only the method name
            ' in the error message differs.
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                    scCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip()
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetRecord(intfldBoatTripSheetID, intfldBoatTripBoatID)


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with an SQL WHERE clause and an ordered list of parameters
    ''' </summary>
    ''' <param name="aspParams">Strongly typed collection of System.Data.SqlClient.SqlParameter used to search the database</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks>
    ''' This method allows you to supply a list of parameters which will be used to filter the data
    ''' returned by the SELECT query.  The command is built dynamically based on the properties of 
    ''' the parameters you supply.  Each parameter name matches a column name in your table and is
    ''' preceded by the prefix "@".  Each parameter is included in the WHERE clause of the SELECT
    ''' statement and contatenated with an AND operator.
    ''' Sample usage:
    ''' clsDbtblBoatTrip.GetRecord(New SqlParameter("@LastName", "PaPa"), New SqlParameter("@IsActive", True))
    ''' which produces the following query:
    ''' SELECT [Col1], [Col2] FROM [tblBoatTrip] WHERE [LastName] = @LastName AND [IsActive] = @IsActive
    ''' This method always requires parameters.  If you want to run a query with no parameters you should
    ''' use clsDbtblBoatTrip.GetDataSet() instead
    ''' </remarks>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As clsDstblBoatTrip
        Try
            Dim strWhere As New List(Of String)

            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' The rule is the same as GetDataSet(aspParams): the name without '@' becomes the
                ' bracketed column, always compared with "=".
                strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] = " + spParam.ParameterName)

            Next spParam

            ' No parameters means no filter, so all rows are returned, not a single record.
            If strWhere.Count > 0 Then strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetRecord(aspParams)


    ''' <summary>
    ''' Returns a populated dataset based on a SELECT query with a WHERE clause designed to return a single record
    ''' </summary>
    ''' <param name="aspParams">Parameters to use in filtering supplied in the order of the WHERE clause</param>
    ''' <returns>clsDstblBoatTrip</returns>
    ''' <remarks>
    ''' This method allows you to supply a list of parameters which will be used to filter the data
    ''' returned by the SELECT query.  The command is built dynamically based on the properties of 
    ''' the parameters you supply.  Each parameter name matches a column name in your table and is
    ''' preceded by the prefix "@".  Each parameter is included in the WHERE clause of the SELECT
    ''' statement.  If the parameter's value is a string type then the relational operator used
    ''' with it's WHERE clause entry is the LIKE operator, otherwise the "=" operator is used. All of the
    ''' WHERE clause criteria are concatenated together using the "AND" operator.
    ''' Sample usage:
    ''' clsDbtblBoatTrip.GetRecordLike(New SqlParameter("@LastName", "%PaPa%"), New SqlParameter("@IsActive", True))
    ''' which produces the following query:
    ''' SELECT [Col1], [Col2] FROM [tblBoatTrip] WHERE [LastName] LIKE @LastName AND [IsActive] = @IsActive
    ''' This method always requires parameters.  If you want to run a query with no parameters you should
    ''' use clsDbtblBoatTrip.GetDataSet() instead
    ''' </remarks>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As clsDstblBoatTrip

        Try
            Dim strWhere As New List(Of String)

            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' As in GetDataSetLike, a String value selects LIKE and every other value selects
                ' "=".
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] LIKE " + spParam.ParameterName)
                Else
                    strWhere.Add("[" + spParam.ParameterName.Trim(New Char() {CChar("@")}) + "] = " + spParam.ParameterName)
                End If

            Next spParam

            ' No parameters means no filter and every row of the table.
            If strWhere.Count > 0 Then strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Parameter objects are subject to the same single-collection rule as in
                    ' GetDataSet.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dstblTemp As New clsDstblBoatTrip
                        sdaDataAdapter.Fill(dstblTemp, "tblBoatTrip")
                        Return dstblTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try

    End Function 'GetRecordLike(aspParams)


    ''' <summary>
    ''' Returns a clsDrtblBoatTrip containing the first record in the data table
    ''' </summary>
    ''' <param name="scConnection">Connection object to be used by the data adapter</param>
    ''' <returns>clsDrtblBoatTrip</returns>
    ''' <remarks>
    ''' This can be used where the calling program has an open SqlConnection which can be passed to 
    ''' this function
    ''' </remarks>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection) As clsDrtblBoatTrip
        ' This stays Nothing when the table has no rows, so callers must test the result for
        ' Nothing.
        Dim drtblResult As clsDrtblBoatTrip = Nothing
        Try
            ' There is no WHERE or ORDER BY, so all rows are read to obtain one, and which row
            ' comes first is left to the server.
            Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
            ' The caller owns this connection, and this method neither opens nor disposes it. Fill
            ' opens a closed connection and closes it again afterwards, and it leaves an already
            ' open connection open.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dttblData As New clsDttblBoatTrip
                        ' The whole result set is loaded before the first row is taken.
                        sdaDataAdapter.Fill(dttblData)
                        If dttblData.Rows.Count > 0 Then
                            ' The cast relies on the typed table creating its rows as
                            ' clsDrtblBoatTrip. A failed cast is wrapped like any other error.
                            drtblResult = CType(dttblData.Rows(0), clsDrtblBoatTrip)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " + ex.Message, ex)
        End Try
        ' The return sits after the Try so that the empty-table case falls through with Nothing.
        Return drtblResult
    End Function 'GetDataRow(scConnection)
#End Region

#End Region

End Class 'clsDbtblBoatTrip
