' Loads rows of the tblBoat table into a caller's DataSet, always under the DataTable name
' "tblBoat" and always with the same five columns. The overloads differ along three lines: whether
' the method opens its own connection from g_strConnectionString or uses one the caller supplies,
' whether the command is enlisted in a caller's transaction, and how the WHERE and ORDER BY
' clauses are formed. Filters come either from a single BoatID or from a ParamArray of
' SqlParameter objects whose names double as column names. Every overload wraps failures in an
' ApplicationException but lets ThreadAbortException pass through unchanged.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBoat

    ''' <summary>
    ''' Opens and closes its own connection and filters by the passed parameters. A String value is
    ''' matched with LIKE and any other value with "=". The caller supplies any wildcards in the
    ''' value itself. Rows are ordered by strOrderBy. With no parameters every row is read, still
    ''' sorted.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            ' Collects one predicate per parameter. The predicates are later joined with AND, so a
            ' row must satisfy all of them.
            Dim strWhere As New List(Of String)

            ' The column list is the same in every overload, so each variant yields a "tblBoat"
            ' table of the same shape.
            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            ' Parameters are turned into predicates in array order. The same objects are attached
            ' to the command further down, so each placeholder written here has a matching value.
            For Each spParam In aspParams
                ' The name serves both as the SQL placeholder and, without the '@', as the column
                ' name, so the prefix is required. This exception is raised inside the Try, so the
                ' Catch below rewraps it and the caller sees it as the InnerException.
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TypeOf on a Nothing or DBNull value is False, so those parameters fall to the
                ' "=" branch. An Integer value such as 5 for "@BoatID" also takes "=".
                If (TypeOf (spParam.Value) Is String) Then
                    ' Trim removes '@' from both ends of the name. For example, "@BoatName" with
                    ' value "Sea%" produces "[BoatName] LIKE @BoatName".
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' For example, "@BoatID" with value 7 produces "[BoatID] = @BoatID".
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Without this check, an empty ParamArray would leave a bare " WHERE " and the query
            ' would fail. Skipping it returns the whole table instead.
            If (strWhere.Count > 0) Then
                ' For two parameters, "@BoatName" and "@BoatReal", this appends " WHERE [BoatName]
                ' LIKE @BoatName AND [BoatReal] = @BoatReal".
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' strOrderBy is inserted as raw SQL text, so it must be a valid non-empty ORDER BY
            ' list such as "[BoatName] DESC". An empty string leaves "ORDER BY " dangling and the
            ' failure arrives wrapped by the Catch.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            ' This connection is owned by the method. The Using block disposes it even when Open
            ' or Fill throws.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)

                    ' The caller's own SqlParameter objects are attached, not copies. Their
                    ' values, types and sizes are what SQL Server receives.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Fill adds the result rows to the DataSet's "tblBoat" table and creates
                        ' that table on first use. Rows from earlier calls stay unless the caller
                        ' clears them.
                        sdaAdapter.Fill(dsDataSet, "tblBoat")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' Rethrowing here keeps a thread abort from being wrapped by the general handler
            ' below.
            Throw

        Catch ex As Exception

            ' Every other failure, including SQL errors and the missing-'@' check, is wrapped with
            ' the table name. The original exception is kept as InnerException for diagnosis.
            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Reads the single row whose BoatID equals intBoatID on a connection this method opens and
    ''' closes. An ID with no match leaves the table empty of new rows, and no error is raised.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intBoatID As Integer)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]" & _
                       " WHERE [BoatID] = @BoatID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)

                    ' AddWithValue infers the parameter type from the Integer argument. The
                    ' placeholder name must match the "@BoatID" text in the query.
                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblBoat")

                    End Using

                End Using

                ' Closes before the Using block disposes. Disposal alone would also close the
                ' connection.
                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Reads the row with the given BoatID on its own connection, with strOrderBy appended as raw
    ''' SQL. Because BoatID is compared by equality, the sort matters only if more than one row
    ''' carries that ID.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intBoatID As Integer)

        Try

            Dim strQuery As String

            ' The ORDER BY text is concatenated right after the WHERE clause. strOrderBy must
            ' therefore be a complete, valid sort list.
            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]" & _
                       " WHERE [BoatID] = @BoatID ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)

                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblBoat")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Reads every row of tblBoat through a connection the caller owns. The connection is not
    ''' opened or closed explicitly here. SqlDataAdapter.Fill opens a closed connection and closes
    ''' it again afterward, but it leaves an already open one open.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            ' There is no transaction argument. If the caller's connection has a pending local
            ' transaction, SqlClient rejects a command that is not enlisted in it; such callers
            ' need the SqlTransaction overloads.
            Using scCommand As New SqlCommand(strQuery, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Reads all rows through the caller's connection, sorted by the raw strOrderBy text, with no
    ''' filtering.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Filters by every passed parameter using "=" only, even for String values, so a value like
    ''' "Sea%" is compared literally. The connection is the caller's, and Fill handles opening it if
    ''' it is closed.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Unlike the Like overloads, every parameter becomes an equality test. For
                ' example, "@BoatName" produces "[BoatName] = @BoatName".
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)

                ' The parameter objects become members of this command's collection. Passing the
                ' same instances to another call while they still belong here may be rejected by
                ' SqlClient.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the same equality-only filter as the connection Fill overload, then appends
    ''' strOrderBy. With an empty ParamArray this reduces to all rows, sorted.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The sort is appended after the optional WHERE, so the SQL stays valid whether or not
            ' any filters were added.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the caller's connection and filters each parameter by type. A String value uses LIKE
    ''' and any other value uses "=". No ORDER BY is added, so row order is whatever the server
    ''' returns.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The type test reads the Value property at call time. A parameter built with a
                ' SqlDbType but no value yet therefore takes the "=" branch.
                If (TypeOf (spParam.Value) Is String) Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the caller's connection with the type-dependent LIKE or "=" filter, followed by the
    ''' raw strOrderBy sort. The query text is the same as the self-connecting FillLikeSort.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If (TypeOf (spParam.Value) Is String) Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The ORDER BY is appended only after the predicates are joined. Moving it earlier
            ' would put the WHERE in the wrong position.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Looks up one BoatID on the caller's connection without a transaction. The caller's
    ''' connection state is left as it was found, following Fill's open-and-close behaviour.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal intBoatID As Integer)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]" & _
                       " WHERE [BoatID] = @BoatID"

            Using scCommand As New SqlCommand(strQuery, scConnection)

                scCommand.Parameters.AddWithValue("@BoatID", intBoatID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Looks up one BoatID on the caller's connection and appends the raw strOrderBy sort after the
    ''' WHERE clause.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intBoatID As Integer)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]" & _
                       " WHERE [BoatID] = @BoatID ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)

                scCommand.Parameters.AddWithValue("@BoatID", intBoatID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Reads every row through a command enlisted in stTransaction. This lets the read run on a
    ''' connection that holds a pending transaction and see that transaction's uncommitted changes.
    ''' The transaction must belong to scConnection.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            ' The three-argument constructor sets both Connection and Transaction. Leaving out the
            ' transaction would make SqlClient refuse the command while the connection's
            ' transaction is open.
            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Reads all rows inside the caller's transaction, ordered by the raw strOrderBy text.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Equality-only parameter filter run inside the caller's transaction. It is the transactional
    ''' counterpart of the connection-only Fill that takes parameters.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each name without its '@' must match a tblBoat column. An unknown column is
                ' reported by SQL Server and then wrapped by the Catch below.
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The command is enlisted in stTransaction before the parameters are attached and the
            ' query runs.
            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Equality-only parameter filter plus raw strOrderBy sort, run inside the caller's
    ''' transaction.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' As in the other sorted overloads, strOrderBy goes in as SQL text, while the filter
            ' values travel as parameters.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Type-dependent LIKE or "=" filter run inside the caller's transaction, with no ORDER BY.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only String values get LIKE. A boat name passed as "Sea%" matches names starting
                ' with "Sea", while numeric or Boolean values are compared exactly.
                If (TypeOf (spParam.Value) Is String) Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Type-dependent LIKE or "=" filter plus raw strOrderBy sort, inside the caller's transaction.
    ''' This is the most general overload in the class.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try

            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim strWhere As New List(Of String)

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]"

            For Each spParam In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If (TypeOf (spParam.Value) Is String) Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If (strWhere.Count > 0) Then
                strQuery &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)

                ' The caller's parameter instances are bound here, after the WHERE text that names
                ' them has been built.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Looks up one BoatID inside the caller's transaction, so a row inserted or changed earlier in
    ''' that transaction is visible to it. Rows are appended to the "tblBoat" table like every other
    ''' overload.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBoatID As Integer)

        Try

            Dim strQuery As String

            strQuery = "SELECT [BoatID]," & _
                       " [BoatName]," & _
                       " [BoatLicenseNo]," & _
                       " [BoatReal]," & _
                       " [SSMA_TimeStamp]" & _
                       " FROM [tblBoat]" & _
                       " WHERE [BoatID] = @BoatID"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)

                ' The Integer argument becomes the only parameter. A mismatch with "@BoatID" in
                ' the query text would surface as a SQL error wrapped by the Catch.
                scCommand.Parameters.AddWithValue("@BoatID", intBoatID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblBoat")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The message text is the same in every overload of this class. The InnerException,
            ' not the message, shows which query failed.
            Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)

        End Try

    End Sub

End Class
