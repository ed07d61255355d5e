' Reads rows of the tblPalletReport table into a caller's DataSet and deletes rows from it,
' through shared overloads that differ only in whether they filter, sort, use LIKE, or run inside
' a caller's transaction. Every filtering overload turns each SqlParameter name into a bracketed
' column test and joins the tests with AND, so parameter names must be column names prefixed with
' '@'. Sorting overloads check the caller's ORDER BY text against g_strOrderByPattern before
' pasting it into the SQL, and fall back to the key column. Fill overloads and the
' connection-taking deletes use the caller's connection, while the other deletes open their own
' from g_strConnectionString. Any failure other than a thread abort is rethrown as an
' ApplicationException that carries the original as its inner exception.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletReport

#Region "Fill Methods"

    ''' <summary>
    ''' Loads every row of tblPalletReport, with no filter or sort, into the DataSet table named
    ''' tblPalletReport. The adapter opens a closed connection for the fill and closes it again, but
    ''' leaves an already open connection open, so the caller may pass either. Rows come back in
    ''' whatever order the server returns them.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)

        Try

            Dim strSQL As String
            ' The column list is fixed and repeated identically in every fill overload. Adding or
            ' renaming a column means changing each copy so that all overloads keep filling the
            ' same DataTable shape.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    ' Under the adapter's default schema handling no primary key is set on the
                    ' DataTable. Calling any fill twice on the same DataSet therefore appends a
                    ' second copy of the rows instead of replacing them, so clear the table first
                    ' if a refresh is wanted.
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown bare so they are not wrapped in an ApplicationException
            ' below. The runtime would re-raise them at the end of the handler anyway.
            Throw

        Catch excError As Exception
            ' Wrapping keeps the provider exception, such as a SqlException, as InnerException.
            ' Callers that catch by exception type must look there.
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Loads all rows ordered by strOrderBy, or by PalletReportID when it is Nothing or blank. The
    ''' order text goes into the SQL verbatim, not as a parameter, so it may name several columns
    ''' and directions as long as g_strOrderByPattern accepts it.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection)

        Try

            ' The check runs only for a non-Nothing value. Nothing goes straight to the default
            ' sort, while an empty or whitespace string must still pass the pattern before it too
            ' falls back to the default. A rejected clause raises an ApplicationException that the
            ' general catch below wraps again, so the caller sees the Fill prefix followed by this
            ' message.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSQL As String
            ' Example: strOrderBy "[fldPalletReportSpeciesID] DESC" gives "... FROM
            ' [tblPalletReport] ORDER BY [fldPalletReportSpeciesID] DESC", and Nothing gives "...
            ' ORDER BY [PalletReportID]".
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport] ORDER BY " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletReportID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                    excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Loads only rows whose columns equal the given parameter values. Each parameter is used
    ''' twice: its name, without the '@', becomes the column name in the WHERE text, and the
    ''' parameter itself is bound to the command so the value never enters the SQL string. Passing
    ''' no parameters returns every row, the same as the unfiltered overload.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Parameters are processed in array order, which fixes the order of the AND terms but
            ' not the result set. A DBNull value still produces an "=" test, which under ANSI null
            ' handling matches no rows, so this overload cannot select rows where a column is
            ' NULL.
            For Each spParam In aspParams
                ' A name without '@' would produce a test such as "[x] = x", comparing the column
                ' to another column instead of to the bound value. It is therefore rejected before
                ' any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name. Example: parameters
                ' @fldPalletReportSpeciesID = 3 and @fldPalletReportMinSize = 10 yield
                ' "[fldPalletReportSpeciesID] = @fldPalletReportSpeciesID" and
                ' "[fldPalletReportMinSize] = @fldPalletReportMinSize".
                aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If aslstWHERE.Count > 0 Then
                ' Join uses " AND ", so every condition must hold. The two example tests become
                ' "WHERE [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID AND
                ' [fldPalletReportMinSize] = @fldPalletReportMinSize", and OR cannot be expressed
                ' through this overload.
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameter objects themselves are added to this command's collection. A
                ' SqlParameter that already belongs to another command's collection cannot be
                ' added, so callers should build fresh parameters for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                   excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Combines the equality filter of the parameter Fill with the sort of FillSort. The WHERE text
    ''' is built first and ORDER BY is appended after it, since SQL requires that order.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter)

        Try

            ' Validation comes before the SQL is built, so a bad sort clause fails without
            ' touching the database. The Nothing and blank rules are the same as in the unfiltered
            ' FillSort.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If
            ' Example: strOrderBy Nothing and one parameter @fldPalletReportProductID give "...
            ' FROM [tblPalletReport] WHERE [fldPalletReportProductID] = @fldPalletReportProductID
            ' ORDER BY [PalletReportID]".
            strSQL = strSQL & " ORDER BY " & _
                 If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletReportID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                  excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Works like the parameter Fill, except that a parameter whose Value is a String is compared
    ''' with LIKE, while other values, including numbers, dates and DBNull, keep "=". No wildcards
    ''' are added here, so the caller puts % or _ into the string value; a value with no wildcards
    ''' matches the text itself.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, _
                ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType. Example: @fldPalletReportDestinationID with Value "N%" becomes
                ' "[fldPalletReportDestinationID] LIKE @fldPalletReportDestinationID", while the
                ' same parameter with Value 5 becomes "[fldPalletReportDestinationID] =
                ' @fldPalletReportDestinationID".
                If TypeOf spParam.Value Is String Then
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                   excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Combines FillLike's String-driven LIKE tests with FillSort's validated ORDER BY, which is
    ''' appended after the WHERE text.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter)

        Try

            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Same rule as in FillLike: String values get LIKE and everything else gets "=".
                ' For the same parameters the two overloads return the same rows and differ only
                ' in order.
                If TypeOf spParam.Value Is String Then
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If
            ' With no parameters the result is every row, sorted, the same as the two-argument
            ' FillSort.
            strSQL = strSQL & " ORDER BY " & _
                  If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletReportID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                   excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Runs the same query as the first Fill, but the command is enlisted in stTransaction. When a
    ''' connection has a pending local transaction, a SqlCommand on it must carry that transaction
    ''' or it fails, so code reading inside a transaction uses these overloads. stTransaction must
    ''' belong to scConnection.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Passing the transaction lets the read see uncommitted changes made earlier in the
            ' same transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound counterpart of FillSort, with the same rules for the order clause.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport] ORDER BY " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletReportID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                    excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound counterpart of the equality-filtered Fill. The WHERE construction and the
    ''' '@' rule are identical, and no parameters means all rows.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If

            ' A transaction exists only on an open connection, so scConnection is open here and
            ' the adapter leaves it open after the fill.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                   excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound counterpart of the filtered FillSort: the WHERE text comes first, then the
    ''' validated or default ORDER BY.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlParameter)

        Try

            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletReportID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                    excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound counterpart of FillLike, with the same rule that a String value means
    ''' LIKE.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type decides here as well, so a number passed as a string, such as
                ' "5", gets LIKE rather than "=".
                If TypeOf spParam.Value Is String Then
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                   excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound counterpart of FillLikeSort: LIKE for String values, "=" otherwise, then
    ''' the validated or default ORDER BY.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter)

        Try

            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & _
                 If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletReportID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Fill: Error retrieving data from table ""tblPalletReport"": " & _
                   excError.Message, excError)

        End Try

    End Sub

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Removes every row of tblPalletReport on its own connection opened from
    ''' g_strConnectionString. It therefore runs outside any caller transaction and cannot be rolled
    ''' back by one.
    ''' </summary>
    Friend Shared Sub Delete()

        Try

            Dim strSQL As String
            ' There is no WHERE clause, so nothing filters the delete, and the affected row count
            ' is discarded.
            strSQL = "DELETE FROM [tblPalletReport]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.ExecuteNonQuery()
                End Using
                ' Close here is followed by Dispose from the Using. If ExecuteNonQuery throws,
                ' Close is skipped, but the Using still disposes and so closes the connection.
                scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Delete: Error deleting data from table ""tblPalletReport"": " & _
                excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the rows that match all the parameter values, on its own connection. The WHERE text
    ''' is built the same way as in the equality fills, so an empty parameter list leaves no WHERE
    ''' and removes every row.
    ''' </summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "DELETE FROM [tblPalletReport]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                ' The connection is opened before the parameter names are checked, so a bad name
                ' fails after the open. The Using releases the connection as the exception leaves.
                scConnection.Open()

                For Each spParam In aspParams
                    If Not spParam.ParameterName.StartsWith("@") Then
                        ' This ApplicationException is caught by the general handler below and
                        ' rethrown wrapped, with the Delete prefix in front of this message.
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                    End If
                    aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                Next
                If aslstWHERE.Count > 0 Then
                    strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
                End If

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    ' With several parameters all must match. For example,
                    ' @fldPalletReportSpeciesID = 3 and @fldPalletReportProductID = 7 delete only
                    ' rows that have both values.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Delete: Error deleting data from table ""tblPalletReport"": " & _
                excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes every row using the caller's connection, which must already be open because
    ''' ExecuteNonQuery, unlike the adapter's Fill, does not open it. No transaction is attached, so
    ''' this overload fails on a connection that has a pending transaction; use the transaction
    ''' overload there.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection)

        Try

            Dim strSQL As String
            strSQL = "DELETE FROM [tblPalletReport]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.ExecuteNonQuery()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Delete: Error deleting data from table ""tblPalletReport"": " & _
               excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Filtered delete on the caller's open connection, with no transaction. It follows the same
    ''' column-from-name rule as the self-connecting overload, and an empty parameter list likewise
    ''' deletes all rows.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim aslstWHERE As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String
            strSQL = "DELETE FROM [tblPalletReport]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aslstWHERE.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If aslstWHERE.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aslstWHERE.ToArray(), " AND ")
            End If

            ' The parameters are attached after the SQL text is complete. Each name in the text
            ' must match a parameter name exactly for SQL Server to bind it, which the loop above
            ' ensures by reusing each name.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Delete: Error deleting data from table ""tblPalletReport"": " & _
               excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes every row within stTransaction, so the removal becomes permanent only when the
    ''' caller commits and is undone on rollback. The connection must be the open one that owns
    ''' stTransaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            Dim strSQL As String
            strSQL = "DELETE FROM [tblPalletReport]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.ExecuteNonQuery()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Delete: Error deleting data from table ""tblPalletReport"": " & _
                excError.Message, excError)

        End Try

    End Sub

#End Region


End Class
