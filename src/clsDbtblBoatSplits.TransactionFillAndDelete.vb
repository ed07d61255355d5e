Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblBoatSplits

#Region "Fill Methods"

    '''<summary>
    ''' Fills a DataSet with values from a data source using the supplied SqlConnection and SqlParameters.
    '''</summary>
    '''<param name="strOrderBy">A string containing the ORDER BY clause.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        ' If the connection is closed, the adapter opens it for the fill and closes it again; an
        ' open connection is left open. Rows go into the table named tblBoatSplits, which is
        ' created if absent and not cleared first, so repeated fills into one DataSet accumulate
        ' rows.
        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name with the '@' trimmed, so
                ' "@fldBoatID" becomes "[fldBoatID] = @fldBoatID". Each parameter name must
                ' therefore match a column of tblBoatSplits exactly, or the server reports an
                ' unknown column.
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            ' With no parameters there is no WHERE clause and every row in the table is loaded.
            ' Two parameters give "WHERE [fldBoatID] = @fldBoatID AND [fldGraderBin] =
            ' @fldGraderBin".
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'ADD the order by
            CheckOrderBy(strOrderBy)
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatSplitID]", strOrderBy)
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The same parameter objects that built the WHERE clause are attached here, so
                ' each name in the SQL text has a matching value. A SqlParameter already held by
                ' another command's collection is rejected, so each call needs fresh parameter
                ' objects.
                cmdCommand.Parameters.AddRange(aspParams)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with values from a data source using the supplied SqlConnection and SqlParameters.
    ''' Only records with string type fields matching the specified search String using the LIKE comparison are returned.
    '''</summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only String values use LIKE, so the caller supplies any wildcards: a value of
                ' "A%" matches every value starting with A, and a value with no wildcard acts like
                ' equality. Long, Guid and other non-string values always compare with '='.
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            ' No parameters means no WHERE clause, so every row is returned.
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' Parameters are attached only after the WHERE clause is built from their names
                ' and value types, so the clause and the collection always describe the same set.
                cmdCommand.Parameters.AddRange(aspParams)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with values from a data source using the supplied SqlConnection and SqlParameters.
    ''' Only records with string type fields matching the specified search String using the LIKE comparison are returned.
    '''</summary>
    '''<param name="strOrderBy">A string containing the ORDER BY clause.</param>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE with caller-supplied wildcards, and every other value
                ' type is compared with '='.
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'Add the order by
            CheckOrderBy(strOrderBy)
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatSplitID]", strOrderBy)
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with the record of the given primary key using the supplied SqlConnection.
    '''</summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal guidfldBoatSplitID As Guid)
        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue infers UniqueIdentifier from the Guid, matching the column type
                ' that ParamfldBoatSplitID sets explicitly.
                cmdCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with the record of the given primary key using the supplied SqlConnection.
    '''</summary>
    '''<param name="strOrderBy">A string containing the ORDER BY clause.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidfldBoatSplitID As Guid)
        Try
            ' The check runs before the ORDER BY text is concatenated into the statement below.
            CheckOrderBy(strOrderBy)
            'Sql statement to fetch data from tables.
            Dim strSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatSplitID]", strOrderBy)
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with all records using the supplied SqlConnection and SqlTransaction.
    '''</summary>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        ' The command carries stTransaction because SqlClient rejects a command on a connection
        ' with an open transaction unless that transaction is assigned to it. This overload has no
        ' filter and loads every row.
        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with all records using the supplied SqlConnection and SqlTransaction.
    '''</summary>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    '''<param name="strOrderBy">A string containing the ORDER BY clause.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            ' Checked before being joined into the statement text below. The statement has no
            ' WHERE clause, so the whole table is loaded in this order.
            CheckOrderBy(strOrderBy)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatSplitID]", strOrderBy)
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with values from a data source using the supplied SqlConnection, SqlTransaction and SqlParameters.
    '''</summary>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        ' Same filter rules as the non-transaction overload, with the command enlisted in
        ' stTransaction so it sees that transaction's uncommitted changes.
        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"

            ' Each parameter name without its leading '@' must be an existing column name, because
            ' it becomes the bracketed column in the WHERE clause.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            ' An empty parameter list leaves no WHERE clause, so every row is loaded inside the
            ' transaction.
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with values from a data source using the supplied SqlConnection, SqlTransaction and SqlParameters.
    '''</summary>
    '''<param name="strOrderBy">A string containing the ORDER BY clause.</param>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"

            ' Equality only: a String value here is matched exactly and is not treated as a LIKE
            ' pattern.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'Add the order by
            CheckOrderBy(strOrderBy)
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatSplitID]", strOrderBy)
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with values from a data source using the supplied SqlConnection, SqlTransaction and SqlParameters.
    ''' Only records with string type fields matching the specified search String using the LIKE comparison are returned.
    '''</summary>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value becomes a LIKE pattern, and other types use '='. The transaction
                ' must be the one active on scConnection.
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with values from a data source using the supplied SqlConnection, SqlTransaction and SqlParameters.
    ''' Only records with string type fields matching the specified search String using the LIKE comparison are returned.
    '''</summary>
    '''<param name="strOrderBy">A string containing the ORDER BY clause.</param>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" & _
            " FROM [tblBoatSplits]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for String values, '=' for all others, as in the non-transaction
                ' FillLikeSort.
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'Add the order by
            CheckOrderBy(strOrderBy)
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[fldBoatSplitID]", strOrderBy)
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Fills a DataSet with the record of the given primary key using the supplied SqlConnection and SqlTransaction.
    '''</summary>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidfldBoatSplitID As Guid)
        ' The lookup runs inside stTransaction, so a record inserted earlier in the same
        ' uncommitted transaction is found.
        Try
            'Sql statement to fetch data from tables.
            Dim strSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
                'Fill the data set based on the data in the data source.
                'NOTICE: auto dispose is used for SQL data adapter.
                Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdCommand)
                    'Fill the data set with the default table name.
                    sdaDataAdapter.Fill(dsDataSet, "tblBoatSplits")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Rejects an ORDER BY clause holding anything but column names, brackets, commas, dots and spaces.
    '''</summary>
    Private Shared Sub CheckOrderBy(ByVal strOrderBy As String)
        ' An empty or Nothing ORDER BY passes this check, and the callers then sort by
        ' [fldBoatSplitID]. Otherwise only word characters, whitespace, square brackets, commas and dots may appear, so
        ' "[fldWeight] DESC, [fldCount]" passes while "fldWeight-1" or anything with a quote or
        ' semicolon throws.
        If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
    End Sub

#End Region

#Region "Delete Methods"

    '''<summary>
    ''' Deletes records from the data source based on the primary key.
    '''</summary>
    Friend Shared Sub Delete(ByVal guidfldBoatSplitID As Guid)
        ' This overload owns its connection: it opens one from g_strConnectionString, so it cannot
        ' join a caller's transaction. Use the overloads that take a connection for that.
        Try
            'Sql statement to delete current from tables.
            Dim strSQL As String = "DELETE FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
            'create a SQL connection and command.
            'NOTICE: auto dispose is used for SQL connection and SQL command.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
                    'Execute the delete command.
                    cmdCommand.ExecuteNonQuery()
                End Using
                ' Reached only on success. If ExecuteNonQuery throws, the Using block still closes
                ' and disposes the connection.
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Delete: Error deleting data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Deletes records from the data source based on the supplied parameters.
    '''</summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' With no parameters the statement has no WHERE clause and deletes every row in
        ' tblBoatSplits.
        Try
            'Sql statement to delete current from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "DELETE FROM [tblBoatSplits]"
            'create a SQL connection and command.
            'NOTICE: auto dispose is used for SQL connection and SQL command.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened before the parameter names are checked. If a name lacks
                ' '@', the Using block still closes it on the way out.
                scConnection.Open()
                For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                    If Not spParam.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                    End If
                    ' "@fldBoatID" becomes "[fldBoatID] = @fldBoatID". Every clause is an equality
                    ' and all are joined with AND, so only rows matching every value are removed.
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                Next spParam
                If lstWhereClauses.Count > 0 Then
                    strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
                End If
                Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Parameters are attached after their names have built the WHERE clause,
                    ' keeping the statement and the values in step.
                    cmdCommand.Parameters.AddRange(aspParams)
                    'Execute the delete command.
                    cmdCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Delete: Error deleting data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Deletes records from the data source based on the primary key.
    '''</summary>
    '''<param name="scConnection">A valid SqlConnection object.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidfldBoatSplitID As Guid)
        ' ExecuteNonQuery needs scConnection to be open already. This overload neither opens nor
        ' closes it, so the caller keeps ownership.
        Try
            'Sql statement to delete current from tables.
            Dim strSQL As String = "DELETE FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
                'Execute the delete command.
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Delete: Error deleting data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Deletes records from the data source based on the supplied parameters.
    '''</summary>
    '''<param name="scConnection">A valid SqlConnection object.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' The caller owns scConnection and must have opened it. If it has an open transaction, use
        ' the overload that takes stTransaction, or SqlClient rejects the command.
        Try
            'Sql statement to delete current from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "DELETE FROM [tblBoatSplits]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            ' With no parameters there is no WHERE clause and the whole table is deleted.
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                'Execute the delete command.
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Delete: Error deleting data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Deletes records from the data source based on the primary key.
    '''</summary>
    '''<param name="scConnection">A valid SqlConnection object.</param>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidfldBoatSplitID As Guid)
        ' The delete runs inside stTransaction, so it is undone if the caller rolls back.
        ' scConnection must be the open connection that transaction belongs to.
        Try
            'Sql statement to delete current from tables.
            Dim strSQL As String = "DELETE FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
                'Execute the delete command.
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Delete: Error deleting data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

    '''<summary>
    ''' Deletes records from the data source based on the supplied parameters.
    '''</summary>
    '''<param name="scConnection">A valid SqlConnection object.</param>
    '''<param name="stTransaction">A valid SqlTransaction object.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' Runs inside stTransaction on the caller's open connection. Nothing here commits, rolls
        ' back or closes.
        Try
            'Sql statement to delete current from tables.
            Dim strSQL As String
            'Declare the list object
            Dim lstWhereClauses As New System.Collections.Generic.List(Of String)
            strSQL = "DELETE FROM [tblBoatSplits]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            ' An empty parameter list deletes every row, but only within the transaction, so a
            ' rollback restores them.
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            'create a SQL command.
            'NOTICE: auto dispose is used for SQL command.
            Using cmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Each SqlParameter can belong to only one command's collection, so the objects
                ' passed here cannot be attached to another command afterwards.
                cmdCommand.Parameters.AddRange(aspParams)
                'Execute the delete command.
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            'Do not report thread abort errors.
            Throw
        Catch exp As Exception
            'Report the error to the caller.
            Throw New System.ApplicationException("clsDbtblBoatSplits.Delete: Error deleting data from table ""tblBoatSplits"": " & exp.Message, exp)
        End Try

    End Sub

#End Region

#Region "Parameters"

    '''<summary>
    ''' Creates a new SqlParameter given a fldBoatSplitID.
    ''' </summary>
    Friend Shared Function ParamfldBoatSplitID(ByVal guidfldBoatSplitID As Guid) As System.Data.SqlClient.SqlParameter
        ' The parameter name equals the column name plus '@', so the filter and delete builders
        ' turn it into "[fldBoatSplitID] = @fldBoatSplitID".
        Dim spParam As System.Data.SqlClient.SqlParameter

        spParam = New System.Data.SqlClient.SqlParameter

        spParam.ParameterName = "@fldBoatSplitID"
        ' Setting the type explicitly matches the uniqueidentifier column instead of relying on
        ' inference from the value.
        spParam.SqlDbType = System.Data.SqlDbType.UniqueIdentifier
        spParam.Value = guidfldBoatSplitID

        Return spParam
    End Function

    '''<summary>
    ''' Creates a new SqlParameter given a fldBoatID.
    ''' </summary>
    Friend Shared Function ParamfldBoatID(ByVal lngfldBoatID As Long) As System.Data.SqlClient.SqlParameter
        ' The name "@fldBoatID" maps to the column [fldBoatID] in the generated WHERE clause.
        ' Because the value is a Long and not a String, the LIKE methods compare it with '='.
        Dim spParam As System.Data.SqlClient.SqlParameter

        spParam = New System.Data.SqlClient.SqlParameter

        spParam.ParameterName = "@fldBoatID"
        ' BigInt is the 64-bit SQL type matching a VB Long, so the full Long range reaches the
        ' server without narrowing.
        spParam.SqlDbType = System.Data.SqlDbType.BigInt
        spParam.Value = lngfldBoatID

        Return spParam
    End Function

#End Region


End Class
