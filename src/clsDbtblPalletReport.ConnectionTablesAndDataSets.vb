Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletReport

#Region "   Data Access Methods - Parameterized."

    ''' <summary>
    ''' Fills a DataRow with the first row of the table.
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <returns><c>DataRow</c> containing the requested data or Nothing if no rows were selected.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDrtblPalletReport"/>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrtblPalletReport
        ' Stays Nothing when the table has no rows, so callers must test for Nothing rather than
        ' expect an exception for an empty table.
        Dim drtblPalletReport As clsDrtblPalletReport = Nothing

        ' Fill opens the connection if it is closed and closes it again afterwards; an already
        ' open connection is left open. Any failure in here, including a bad column name or a lost
        ' connection, reaches the caller as an ApplicationException with the original exception as
        ' InnerException.
        Try
            ' Dim the sql string.
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Dim the sql command object.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Dim the datatable.
                    Using dttblPalletReport As New clsDttblPalletReport
                        ' Fill the DataTable.
                        daSELECT.Fill(dttblPalletReport)

                        ' If we have records then copy the data from the DT to the DR.
                        If dttblPalletReport.Rows.Count > 0 Then
                            ' The whole table is read and only the first row is kept. With no
                            ' ORDER BY, which row counts as first is up to the server. The cast
                            ' relies on clsDttblPalletReport producing rows of type
                            ' clsDrtblPalletReport. A row of any other type would raise an
                            ' InvalidCastException, which the Catch below wraps.
                            drtblPalletReport = DirectCast(dttblPalletReport.Rows(0), clsDrtblPalletReport)
                        End If
                    End Using
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown with its own type instead of being wrapped by the general
            ' Catch below. The runtime raises it again at the end of any Catch anyway, so wrapping
            ' would not stop it.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataRow.
        Return drtblPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataRow by any unique column(s).
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataRow</c> containing the requested data or Nothing if no rows were selected.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDrtblPalletReport"/>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletReport
        ' With no parameters, aspParams is an empty array, no WHERE is added, and this returns the
        ' same row as the overload without parameters. Passing Nothing explicitly makes the For
        ' Each throw, and that is wrapped like any other failure.
        Dim drtblPalletReport As clsDrtblPalletReport = Nothing

        ' Each parameter name doubles as the column name. For example, @fldPalletReportSpeciesID
        ' with value 3 produces "WHERE [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID",
        ' and a second parameter appends " AND [..] = @..". Trim removes every leading and
        ' trailing @ from the column part, while the placeholder keeps the full name. A name
        ' without a leading @ throws inside this Try, so callers see it wrapped in the
        ' ApplicationException below. The same SqlParameter objects are attached to the command,
        ' and ADO.NET lets a parameter belong to only one collection at a time, so parameters
        ' still attached to another command make AddRange fail.
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Dim the datatable.
                    Using dttblPalletReport As New clsDttblPalletReport
                        ' Fill the DataTable.
                        daSELECT.Fill(dttblPalletReport)

                        ' If we have records then copy the data from the DT to the DR.
                        If dttblPalletReport.Rows.Count > 0 Then
                            ' Several rows can match the filter, but only the first is returned.
                            ' No ORDER BY is sent, so which one comes back is up to the server.
                            drtblPalletReport = DirectCast(dttblPalletReport.Rows(0), clsDrtblPalletReport)
                        End If
                    End Using
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts keep their own type; everything else is wrapped below.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataRow.
        Return drtblPalletReport

    End Function

    ''' <summary>
    ''' Fills a DataRow by any unique column(s) using the LIKE clause for string values.
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataRow</c> containing the requested data or Nothing if no rows were selected.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDrtblPalletReport"/>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletReport
        ' Returns Nothing when no row matches. Only parameters whose Value is a String get LIKE;
        ' all others get =.
        Dim drtblPalletReport As clsDrtblPalletReport = Nothing

        ' A parameter whose runtime Value is a String produces LIKE, so the caller supplies any
        ' wildcards. For example, "12%" matches values starting with 12, and a value without % or
        ' _ behaves like an equality test. The test looks at Value, not SqlDbType, so a String
        ' value on a parameter typed as a number still uses LIKE. Nothing or DBNull.Value falls
        ' through to =, and under standard null comparison that matches no row whose column is
        ' NULL.
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' If the parameter is a string then use the LIKE clause otherwise use =.
                If ((TypeOf (spParam.Value) Is System.String)) Then
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Dim the datatable.
                    Using dttblPalletReport As New clsDttblPalletReport
                        ' Fill the DataTable.
                        daSELECT.Fill(dttblPalletReport)

                        ' If we have records then copy the data from the DT to the DR.
                        If dttblPalletReport.Rows.Count > 0 Then
                            ' Only the first matching row is kept. A broad pattern can match many
                            ' rows, and without ORDER BY the choice among them is up to the
                            ' server.
                            drtblPalletReport = DirectCast(dttblPalletReport.Rows(0), clsDrtblPalletReport)
                        End If
                    End Using
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through with their own type.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataRow.
        Return drtblPalletReport

    End Function

    ''' <summary>
    ''' Fills a DataTable by using a custom SELECT command built within.
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <returns><c>DataTable</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDttblPalletReport"/>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttblPalletReport
        ' Dim the DataTable.
        Dim dttblPalletReport As clsDttblPalletReport

        ' The new table goes to the caller, who owns it from then on. It holds every row of
        ' tblPalletReport, in whatever order the server returns them. If Fill fails, nothing is
        ' returned and the ApplicationException below is raised instead.
        Try
            ' Dim the sql string.
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Dim the sql command object.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' DIm the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new table.
                    dttblPalletReport = New clsDttblPalletReport

                    ' Fill the DataTable.
                    daSELECT.Fill(dttblPalletReport)
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataTable.
        Return dttblPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataTable by using a custom SELECT command built within using an ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <returns><c>DataTable</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDttblPalletReport"/>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDttblPalletReport
        ' Dim the DataTable.
        Dim dttblPalletReport As clsDttblPalletReport

        ' strOrderBy becomes part of the command text exactly as given; it is not a parameter. It
        ' must be a valid ORDER BY list, for example "[fldPalletReportMinSize],
        ' [fldPalletReportMaxSize] DESC". An empty string leaves "ORDER BY " with nothing after
        ' it, which the server rejects, and that error arrives wrapped in the ApplicationException
        ' below.
        Try
            ' Dim the sql string.
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport] ORDER BY " & strOrderBy

            ' Dim the sql command object.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' DIm the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new table.
                    dttblPalletReport = New clsDttblPalletReport

                    ' Fill the DataTable.
                    daSELECT.Fill(dttblPalletReport)
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataTable.
        Return dttblPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataTable by any unique column(s).
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataTable</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDttblPalletReport"/>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletReport
        ' Dim the DataTable.
        Dim dttblPalletReport As clsDttblPalletReport

        ' Filters only combine with AND, and every clause is an exact column = parameter test, so
        ' OR, ranges such as a size between MinSize and MaxSize, and partial matches cannot be
        ' expressed here. With no parameters, the result equals the overload without parameters.
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new table.
                    dttblPalletReport = New clsDttblPalletReport

                    ' Fill the DataTable.
                    daSELECT.Fill(dttblPalletReport)
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataTable.
        Return dttblPalletReport

    End Function

    ''' <summary>
    ''' Fills a DataTable by any unique column(s) using an ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataTable</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDttblPalletReport"/>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletReport
        ' Dim the DataTable.
        Dim dttblPalletReport As clsDttblPalletReport

        ' The WHERE clause is appended before ORDER BY because SQL requires that order. For
        ' example, @fldPalletReportDestinationID with strOrderBy "[fldPalletReportBinKG] DESC"
        ' gives "... FROM [tblPalletReport] WHERE [fldPalletReportDestinationID] =
        ' @fldPalletReportDestinationID ORDER BY [fldPalletReportBinKG] DESC". strOrderBy goes
        ' into the text unchanged, so an empty value makes the statement fail.
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Update the SELECT command string with the ORDER BY clause.
            strSQL &= " ORDER BY " & strOrderBy

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new table.
                    dttblPalletReport = New clsDttblPalletReport

                    ' Fill the DataTable.
                    daSELECT.Fill(dttblPalletReport)
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataTable.
        Return dttblPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataTable by any unique column(s) using the LIKE clause for string values.
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataTable</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDttblPalletReport"/>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletReport
        ' Dim the DataTable.
        Dim dttblPalletReport As clsDttblPalletReport

        ' Same clause rules as GetDataRowLike, but every matching row is returned. String values
        ' use LIKE with caller-supplied wildcards, and other values use =. The caller owns the
        ' returned table.
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' If the parameter is a string then use the LIKE clause otherwise use =.
                If ((TypeOf (spParam.Value) Is System.String)) Then
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new table.
                    dttblPalletReport = New clsDttblPalletReport

                    ' Fill the DataTable.
                    daSELECT.Fill(dttblPalletReport)
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataTable.
        Return dttblPalletReport
    End Function


    ''' <summary>
    ''' Fills a DataTable by any unique column(s) using the LIKE clause for string values and an ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataTable</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDttblPalletReport"/>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletReport
        ' Dim the DataTable.
        Dim dttblPalletReport As clsDttblPalletReport

        ' Combines the LIKE rules with sorting. WHERE is built first and ORDER BY is appended
        ' after it. For example, a String "%5" on @fldPalletReportProductID with strOrderBy
        ' "[PalletReportID]" gives "WHERE [fldPalletReportProductID] LIKE
        ' @fldPalletReportProductID ORDER BY [PalletReportID]".
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' If the parameter is a string then use the LIKE clause otherwise use =.
                If ((TypeOf (spParam.Value) Is System.String)) Then
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Update the SELECT command string with the ORDER BY clause.
            strSQL &= " ORDER BY " & strOrderBy

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new table.
                    dttblPalletReport = New clsDttblPalletReport

                    ' Fill the DataTable.
                    daSELECT.Fill(dttblPalletReport)
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataTable.
        Return dttblPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataSet by using a custom SELECT command built within.
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <returns><c>DataSet</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDstblPalletReport"/>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstblPalletReport
        ' Dim the DataSet.
        Dim dsPalletReport As clsDstblPalletReport

        ' Fill with the source name "tblPalletReport" puts the rows into the DataSet table of that
        ' name. If clsDstblPalletReport has no table by that name, the adapter adds one by
        ' default. Code that reads the result must use the same table name.
        Try
            ' Dim the sql string.
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Dim the sql command object.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new set.
                    dsPalletReport = New clsDstblPalletReport

                    ' Fill the DataTable in the DataSet.
                    daSELECT.Fill(dsPalletReport, "tblPalletReport")
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped; other failures are wrapped with the GetDataSet
            ' name in the message.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataSet.
        Return dsPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataSet by using a custom SELECT command built within using an ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <returns><c>DataSet</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDstblPalletReport"/>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDstblPalletReport
        ' Dim the DataSet.
        Dim dsPalletReport As clsDstblPalletReport

        ' strOrderBy is appended to the command text unchanged, as in GetDataTableSort. The rows
        ' land in the "tblPalletReport" table of the returned set, in that order.
        Try
            ' Dim the sql string.
            Dim strSQL As String = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport] ORDER BY " & strOrderBy

            ' Dim the sql command object.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new set.
                    dsPalletReport = New clsDstblPalletReport

                    ' Fill the DataTable in the DataSet.
                    daSELECT.Fill(dsPalletReport, "tblPalletReport")
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataSet.
        Return dsPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataSet by any unique column(s).
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataSet</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDstblPalletReport"/>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletReport
        ' Dim the DataSet.
        Dim dsPalletReport As clsDstblPalletReport

        ' The WHERE clause is built from parameter names exactly as in GetDataTable: exact = tests
        ' joined with AND, and a missing leading @ throws. The rows land in the set's
        ' "tblPalletReport" table. With no parameters, every row is loaded.
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new set.
                    dsPalletReport = New clsDstblPalletReport

                    ' Fill the DataTable in the DataSet.
                    daSELECT.Fill(dsPalletReport, "tblPalletReport")
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataSet.
        Return dsPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataSet by any unique column(s) using an ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataSet</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDstblPalletReport"/>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletReport
        ' Dim the DataSet.
        Dim dsPalletReport As clsDstblPalletReport

        ' WHERE comes before ORDER BY, and strOrderBy goes into the text verbatim. For example,
        ' two parameters and "[fldPalletReportSellPriceKG]" give "WHERE [a] = @a AND [b] = @b
        ' ORDER BY [fldPalletReportSellPriceKG]".
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Update the SELECT command string with the ORDER BY clause.
            strSQL &= " ORDER BY " & strOrderBy

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new set.
                    dsPalletReport = New clsDstblPalletReport

                    ' Fill the DataTable in the DataSet.
                    daSELECT.Fill(dsPalletReport, "tblPalletReport")
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataSet.
        Return dsPalletReport
    End Function

    ''' <summary>
    ''' Fills a DataSet by any unique column(s) using the LIKE clause for string values.
    ''' </summary>
    ''' <param name="scConnection">SQL Server Connection</param>
    ''' <param name="aspParams"><c>SqlParameter()</c> object array.</param>
    ''' <returns><c>DataSet</c> containing the requested data.</returns>
    ''' <seealso cref="clsDbtblPalletReport"/>
    ''' <seealso cref="clsDstblPalletReport"/>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletReport
        ' Dim the DataSet.
        Dim dsPalletReport As clsDstblPalletReport

        ' String values use LIKE and other values use =, decided by the runtime type of Value.
        ' Nothing and DBNull.Value therefore take the = branch. The rows land in the set's
        ' "tblPalletReport" table.
        Try
            ' Dim the strSQL string.
            Dim strSQL As String
            ' Dim the local variables.
            Dim aliClauses As New List(Of String)

            ' Dim a SqlParameter variable.
            Dim spParam As SqlParameter

            ' The strings SQL statement.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Loop through the SqlParameters and build the WHERE clause.
            For Each spParam In aspParams
                ' Check the parameter name.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    ' Throw an exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' If the parameter is a string then use the LIKE clause otherwise use =.
                If ((TypeOf (spParam.Value) Is System.String)) Then
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Add an AND clause to the string list using the column name (parameter name minus the '@') and parameter name.
                    aliClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Are there any items in the string list?
            If (aliClauses.Count > 0) Then
                ' Update the SELECT sql command string with the WHERE clause.
                strSQL &= " WHERE " & Join(aliClauses.ToArray, " AND ")
            End If

            ' Dim the sql command object and add parameters.
            Using cmSELECT As New SqlCommand(strSQL, scConnection)
                ' Add the parameters to the SqlCommand.
                cmSELECT.Parameters.AddRange(aspParams)

                ' Dim the sql dataadapter.
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' Instantiate the new set.
                    dsPalletReport = New clsDstblPalletReport

                    ' Fill the DataTable in the DataSet.
                    daSELECT.Fill(dsPalletReport, "tblPalletReport")
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch Ex As Exception
            ' Throw the Exception.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table """ & "tblPalletReport" & """: " & Ex.Message, Ex)
        End Try

        ' Return the DataSet.
        Return dsPalletReport
    End Function

#End Region

End Class
