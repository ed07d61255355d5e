' Runs parameterized SQL against tblProduct to update a row and to read either one row or a whole
' table, all through shared methods of a partial class. The Update overloads use a connection the
' caller opens, and some also take a transaction. They either set both data columns, copy them
' from a clsDrtblProduct, or build the SET list from a ParamArray of SqlParameters whose names,
' minus the leading @, become column names. The read methods open their own connection from
' mdlDeclaration.g_strConnectionString and fill a new clsDttblProduct through a SqlDataAdapter.
' They return either that table or its first row; Like variants test String values with LIKE, and
' Sort variants append an ORDER BY checked by ValidateOrderBy.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading
Partial Friend NotInheritable Class clsDbtblProduct
    ''' Updates a record in the table.
    ''' An open database connection to use when committing data.
    ''' The ProductID.
    ''' The SqlParameter(s) used to update the row.
    Friend Shared Sub Update(
                    ByVal scConnection As SqlConnection,
                    ByVal intProductID As Integer,
                    ByVal ParamArray aspParams() As SqlParameter)
        ' Holds the comma-joined SET list that is built from the parameter names.
        Dim strParams As String
        ' One "[Column]  = @Column" entry per caller parameter, in the order the parameters were
        ' passed.
        Dim asColumns As New List(Of String)
        Dim strSQL As String

        Try
            ' Each name must start with "@". The first name that does not stops the method before
            ' any SQL runs, and the Catch below wraps that ApplicationException again, so callers
            ' find it as the inner exception.
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                ' The column name is the parameter name with its leading @ characters removed. For
                ' example, "@ProductFrozen" gives "[ProductFrozen]  = @ProductFrozen"; the two
                ' spaces come from "] " joined to " = ". Passing "@ProductID" would also put
                ' ProductID into the SET list.
                asColumns.Add( _
                        "[" &
                        spParameter.ParameterName.TrimStart(New Char() {"@"c}) &
                        "] " & "" &
                        " = " & spParameter.ParameterName)
            Next spParameter

            ' For two parameters, @ProductDescription and @ProductFrozen, this gives
            ' "[ProductDescription]  = @ProductDescription, [ProductFrozen]  = @ProductFrozen". An
            ' empty ParamArray leaves the SET list empty, so the server rejects the statement and
            ' the error comes back wrapped below.
            strParams = String.Join(", ", asColumns.ToArray)

            ' Only the row whose ProductID matches intProductID is targeted. The key comes from
            ' its own argument and not from the ParamArray.
            strSQL = _
                    "UPDATE [tblProduct] SET " & _
                            strParams & _
                    " WHERE [ProductID] = @ProductID"

            ' Uses the caller's connection, which must already be open. This method neither opens
            ' nor closes it, and only the command is disposed.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Typed explicitly as Int, so the key is sent as a SQL int whatever the caller's
                ' parameters hold.
                scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = _
                        intProductID
                ' The caller's SqlParameter objects are attached as they are. Their names must
                ' match the placeholders built above, and their types and values reach the server
                ' as the caller set them.
                scCommand.Parameters.AddRange(aspParams)
                ' The count of affected rows is discarded. A ProductID with no matching row
                ' updates nothing and raises no error.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            ' Thread aborts pass through unwrapped, so catching ApplicationException upstream
            ' never swallows them.
            Throw
        Catch ex As Exception
            ' Any other failure becomes an ApplicationException. Its message carries the original
            ' message, and the original is kept as InnerException.
            Throw New ApplicationException( _
                    "clsDbtblProduct.Update: " & _
                    "Error updating record in table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try
    End Sub 'Update

    ''' Updates a record in the table.
    ''' An open database connection to use when committing data.
    ''' A transaction in progress.
    ''' The ProductID.
    ''' The ProductDescription.
    ''' The ProductFrozen.
    Friend Shared Sub Update( _
                  ByVal scConnection As SqlConnection, _
                  ByVal stTransaction As SqlTransaction, _
                  ByVal intProductID As Integer, _
                  ByVal strProductDescription As String, _
                  ByVal blnProductFrozen As Boolean?)

        ' Sets both data columns at once, so every call overwrites ProductDescription and
        ' ProductFrozen together.
        Dim strSQL As String

        Try
            strSQL = _
                  "UPDATE [tblProduct] SET [ProductDescription] = @ProductDescription, [ProductFrozen] = @ProductFrozen " & _
                    "WHERE [ProductID] = @ProductID"

            ' Runs inside stTransaction, which must belong to scConnection. Committing or rolling
            ' back is left to the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = intProductID
                ' Nothing is stored as SQL NULL, while an empty string is stored as an empty
                ' string.
                If strProductDescription Is Nothing Then
                    scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
                End If
                ' An empty Boolean? becomes NULL, and True or False becomes bit 1 or 0.
                If Not blnProductFrozen.HasValue Then
                    scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
                End If
                ' A missing ProductID changes zero rows silently, as in the ParamArray overload.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.Update: " & _
                    "Error updating record in table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try
    End Sub 'Update

    ''' Updates a record in the table.
    ''' An open database connection to use when committing data.
    ''' A transaction in progress.
    ''' A clsDrtblProduct object with data to save.
    Friend Shared Sub Update( _
                  ByVal scConnection As SqlConnection, _
                  ByVal stTransaction As SqlTransaction, _
                  ByVal drRow As clsDrtblProduct)

        ' Same statement as the field-by-field overload, but the values come from a row object.
        Dim strSQL As String

        Try
            strSQL = _
                  "UPDATE [tblProduct] SET [ProductDescription] = @ProductDescription, [ProductFrozen] = @ProductFrozen " & _
                        "WHERE [ProductID] = @ProductID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Values are read by column name through drRow's default indexer. The row's own
                ' ProductID picks the record, so changing ProductID in the row changes which
                ' record is updated. A Nothing drRow fails here and is wrapped below.
                scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = drRow("ProductID")
                scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
                scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.Update: " & _
                    "Error updating record in table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try
    End Sub 'Update

    ''' Updates a record in the table.
    ''' An open database connection to use when committing data.
    ''' A transaction in progress.
    ''' The ProductID.
    ''' The SqlParameter(s) used to update the row.
    Friend Shared Sub Update(
                    ByVal scConnection As SqlConnection,
                    ByVal stTransaction As SqlTransaction,
                    ByVal intProductID As Integer,
                    ByVal ParamArray aspParams() As SqlParameter)
        Dim strParams As String
        Dim asColumns As New List(Of String)
        Dim strSQL As String

        Try
            ' Same SET-list construction and "@" check as the overload without a transaction. Only
            ' the command creation below differs.
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                ' Leading @ characters are removed with TrimStart, so "@ProductDescription" maps
                ' to column [ProductDescription].
                asColumns.Add( _
                        "[" &
                        spParameter.ParameterName.TrimStart(New Char() {"@"c}) &
                        "] " & "" &
                        " = " & spParameter.ParameterName)
            Next spParameter

            ' An empty ParamArray again yields an empty SET list, which the server rejects.
            strParams = String.Join(", ", asColumns.ToArray)

            strSQL = _
                    "UPDATE [tblProduct] SET " & _
                            strParams & _
                    " WHERE [ProductID] = @ProductID"

            ' Enlists in the caller's transaction on the caller's open connection, and leaves both
            ' of them open afterwards.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = _
                        intProductID
                ' The caller's parameters follow @ProductID in the collection. Their names must
                ' match the SET placeholders exactly.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.Update: " & _
                    "Error updating record in table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try
    End Sub 'Update

    ''' Retrieves an instance of clsDrtblProduct populated
    ''' with values from a single row.
    Friend Shared Function GetDataRow( _
            ) As clsDrtblProduct
        ' Stays Nothing unless the query returns at least one row.
        Dim drReturn As clsDrtblProduct = Nothing
        Dim strSQL As String

        Try
            ' There is no WHERE and no ORDER BY, so every row is fetched and only the first is
            ' kept. Which row comes first is up to the server.
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            ' Each call opens and disposes its own connection. Using closes it even when Fill
            ' throws, so the explicit Close only runs on success.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    Using daData As New SqlDataAdapter(cmSelect)
                        ' A fresh typed table receives the rows, so its column layout decides
                        ' which columns the returned row exposes.
                        Using dtAllData As New clsDttblProduct
                            daData.Fill(dtAllData)
                            ' An empty table leaves drReturn as Nothing, so callers must test for
                            ' Nothing before reading fields.
                            If dtAllData.Rows.Count > 0 Then _
                                    drReturn = dtAllData.Rows(0)
                        End Using
                    End Using
                End Using
                cnDB.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataRow: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        ' Returned outside the Try, after the connection has been closed.
        Return drReturn
    End Function 'GetDataRow

    ''' Retrieves an instance of clsDrtblProduct populated
    ''' with values from a single row.
    ''' The SqlParameter(s) used to retrieve the row.
    Friend Shared Function GetDataRow( _
            ByVal ParamArray aspParams() As SqlParameter) As clsDrtblProduct
        Dim drReturn As clsDrtblProduct = Nothing
        Dim strSQL As String
        Dim asColumns As New List(Of String)

        Try
            ' The base SELECT has no filter. The WHERE clause is added only if parameters are
            ' passed.
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            ' Each parameter becomes an equality test. Trim removes @ from both ends of the name,
            ' so a name ending in @ also loses that character in the column name.
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                ' For example, "@ProductFrozen" with value False gives "[ProductFrozen]  =
                ' @ProductFrozen", which selects unfrozen products.
                asColumns.Add( _
                        "[" &
                        spParameter.ParameterName.Trim(New Char() {"@"c}) &
                        "] " & "" &
                        " = " & spParameter.ParameterName)
            Next spParameter

            ' With no parameters, no WHERE is added and the first row of the whole table is
            ' returned, the same as the parameterless overload.
            If asColumns.Count > 0 Then
                ' Tests are joined with AND, so every condition must hold. A parameter whose Value
                ' is DBNull compares with = NULL, which matches no rows under the usual ANSI_NULLS
                ' ON setting.
                strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            End If

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    ' The parameters are attached after the SQL is built. Their names match the
                    ' placeholders because both come from the same ParameterName.
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtAllData As New clsDttblProduct
                            daData.Fill(dtAllData)
                            ' Only the first matching row is kept, and any further matches are
                            ' ignored.
                            If dtAllData.Rows.Count > 0 Then _
                                    drReturn = dtAllData.Rows(0)
                        End Using
                    End Using
                End Using
                cnDB.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataRow: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return drReturn
    End Function 'GetDataRow

    ''' Retrieves an instance of clsDrtblProduct populated
    ''' with values from a single row.
    ''' The SqlParameter(s) used to retrieve the row.
    Friend Shared Function GetDataRowLike( _
            ByVal ParamArray aspParams() As SqlParameter) As clsDrtblProduct
        Dim drReturn As clsDrtblProduct = Nothing
        Dim strSQL As String
        Dim asColumns As New List(Of String)

        Try
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                ' The choice depends on the runtime type of Value, not on SqlDbType. A String
                ' value uses LIKE, so the caller supplies the wildcards: Value "Froz%" on
                ' @ProductDescription matches descriptions that begin with "Froz". A Nothing Value
                ' is not a String, so it falls to the = branch.
                If TypeOf spParameter.Value Is String Then
                    asColumns.Add( _
                            "[" &
                            spParameter.ParameterName.Trim(New Char() {"@"c}) &
                            "] " & "LIKE" &
                            " " & spParameter.ParameterName)
                Else
                    ' Non-string values, such as an Integer key or a Boolean flag, are still
                    ' matched exactly.
                    asColumns.Add( _
                            "[" &
                            spParameter.ParameterName.Trim(New Char() {"@"c}) &
                            "] " & "" &
                            " = " & spParameter.ParameterName)
                End If
            Next spParameter

            If asColumns.Count > 0 Then
                ' Both LIKE tests and equality tests are joined with AND, so a row must satisfy
                ' every one of them.
                strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            End If

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtAllData As New clsDttblProduct
                            daData.Fill(dtAllData)
                            ' As in GetDataRow, only the first matching row is returned, or
                            ' Nothing when no row matches.
                            If dtAllData.Rows.Count > 0 Then _
                                    drReturn = dtAllData.Rows(0)
                        End Using
                    End Using
                End Using
                cnDB.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataRow: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return drReturn
    End Function 'GetDataRowLike

    ''' Retrieves an instance of clsDrtblProduct populated
    ''' with values from a single row.
    ''' The ProductID.
    Friend Shared Function GetDataRow(
                    ByVal intProductID As Integer) As clsDrtblProduct
        Dim drReturn As clsDrtblProduct = Nothing
        Dim strSQL As String

        Try
            ' Filters on the key alone. The Integer argument cannot be Nothing, so the statement
            ' always has a value to bind.
            strSQL = _
                  "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                  " FROM [tblProduct]" & _
                        " WHERE [ProductID] = @ProductID"

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    ' AddWithValue infers the parameter type from the Integer argument, which
                    ' gives a SQL int.
                    cmSelect.Parameters.AddWithValue("@ProductID", intProductID)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtAllData As New clsDttblProduct
                            daData.Fill(dtAllData)
                            ' If more than one row shared the ProductID, only the first would be
                            ' kept. No row gives Nothing.
                            If dtAllData.Rows.Count > 0 Then _
                                    drReturn = dtAllData.Rows(0)
                        End Using
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataRow: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return drReturn
    End Function 'GetDataRow

    ''' Retrieves an instance of clsDttblProduct populated
    ''' with values from all records.
    Friend Shared Function GetDataTable( _
            ) As clsDttblProduct

        ' Declared without a value because it is assigned only inside the Using block; any failure
        ' before that throws instead of returning.
        Dim dtData As clsDttblProduct
        Dim strSQL As String

        Try
            ' Reads every row and column of the table with no filter and no sort.
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    Using daData As New SqlDataAdapter(cmSelect)
                        ' The table is created here and handed to the caller. It is not disposed
                        ' in this method, so the caller owns it.
                        dtData = New clsDttblProduct
                        ' The connection is already open, so Fill uses it as it is, and the Close
                        ' below ends the connection.
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        ' The table may be empty but is never Nothing when this line is reached.
        Return dtData
    End Function 'GetDataTable

    ''' Retrieves an instance of clsDttblProduct populated
    ''' with values from all records.
    ''' The field to sort ascending by.
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String) As clsDttblProduct

        Dim dtData As clsDttblProduct
        Dim strSQL As String

        Try
            ' ValidateOrderBy runs while the string is built, so a rejected sort expression throws
            ' before any connection opens and is wrapped again below. Nothing or whitespace sorts
            ' by [ProductID]; any other accepted text is inserted verbatim after ORDER BY.
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]" & _
            " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    Using daData As New SqlDataAdapter(cmSelect)
                        ' Rows arrive in the server's ORDER BY order, and that order is kept in
                        ' the table.
                        dtData = New clsDttblProduct
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)

        End Try

        Return dtData
    End Function 'GetDataTableSort

    ''' Retrieves an instance of clsDttblProduct populated
    ''' with values from all records.
    ''' The SqlParameter(s) used to retrieve the rows.
    Friend Shared Function GetDataTable( _
            ByVal ParamArray aspParams() As SqlParameter) As clsDttblProduct

        Dim dtData As clsDttblProduct
        Dim strSQL As String
        Dim asColumns As New List(Of String)

        Try
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            ' Builds the same equality tests as GetDataRow(ParamArray), but every matching row is
            ' kept.
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                ' Example: "@ProductID" with value 7 gives "[ProductID]  = @ProductID", which
                ' gives a table of zero or one rows for key 7.
                asColumns.Add( _
                        "[" &
                        spParameter.ParameterName.Trim(New Char() {"@"c}) &
                        "] " & "" &
                        " = " & spParameter.ParameterName)
            Next spParameter

            ' Without parameters there is no WHERE, so the result equals that of the parameterless
            ' GetDataTable.
            If asColumns.Count > 0 Then
                strSQL = _
                  strSQL & _
                  " WHERE " & _
                    Join(asColumns.ToArray, " AND ")
            End If

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    ' The caller's parameter objects are bound as they are. Their values and types
                    ' are whatever the caller set.
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDttblProduct
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return dtData
    End Function 'GetDataTable

    ''' <summary>
    ''' Combines the equality filter of GetDataTable(ParamArray) with a validated sort. The sort
    ''' string comes first because a ParamArray must be the last parameter.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDttblProduct

        Dim dtData As clsDttblProduct
        Dim strSQL As String
        Dim asColumns As New List(Of String)

        Try
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            ' Parameter names are checked before the sort expression, so a bad name is reported
            ' before a bad sort.
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                asColumns.Add( _
                        "[" &
                        spParameter.ParameterName.Trim(New Char() {"@"c}) &
                        "] " & "" &
                        " = " & spParameter.ParameterName)
            Next spParameter

            ' The WHERE clause must be complete before ORDER BY is appended, because SQL needs
            ' that clause order.
            If asColumns.Count > 0 Then
                strSQL = _
                  strSQL & _
                  " WHERE " & _
                    Join(asColumns.ToArray, " AND ")
            End If

            ' An empty or blank strOrderBy still produces a valid statement, because
            ' ValidateOrderBy replaces it with [ProductID].
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDttblProduct
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return dtData
    End Function 'GetDataTableSort

    ''' <summary>
    ''' Returns every row that matches all the filters. String values are tested with LIKE and other
    ''' values with =, as in GetDataRowLike.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
            ByVal ParamArray aspParams() As SqlParameter) As clsDttblProduct

        Dim dtData As clsDttblProduct
        Dim strSQL As String
        Dim asColumns As New List(Of String)

        Try
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                ' The runtime type of Value picks the operator. An Integer ProductID uses =, while
                ' a String description uses LIKE with whatever wildcards it contains.
                If TypeOf spParameter.Value Is String Then
                    asColumns.Add( _
                            "[" &
                            spParameter.ParameterName.Trim(New Char() {"@"c}) &
                            "] " & "LIKE" &
                            " " & spParameter.ParameterName)
                Else
                    asColumns.Add( _
                            "[" &
                            spParameter.ParameterName.Trim(New Char() {"@"c}) &
                            "] " & "" &
                            " = " & spParameter.ParameterName)
                End If
            Next spParameter

            ' No parameters means no filter, so the whole table is returned.
            If asColumns.Count > 0 Then
                strSQL = _
                  strSQL & _
                  " WHERE " & _
                    Join(asColumns.ToArray, " AND ")
            End If

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDttblProduct
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return dtData
    End Function 'GetDataTableLike

    ''' <summary>
    ''' LIKE filtering as in GetDataTableLike, followed by a validated ORDER BY. The sort string
    ''' comes first so that the ParamArray can be last.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDttblProduct

        Dim dtData As clsDttblProduct
        Dim strSQL As String
        Dim asColumns As New List(Of String)

        Try
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParameter.ParameterName)
                End If

                ' A String Value uses LIKE, and any other Value uses =, the same rule as the
                ' unsorted variant.
                If TypeOf spParameter.Value Is String Then
                    asColumns.Add( _
                            "[" &
                            spParameter.ParameterName.Trim(New Char() {"@"c}) &
                            "] " & "LIKE" &
                            " " & spParameter.ParameterName)
                Else
                    asColumns.Add( _
                            "[" &
                            spParameter.ParameterName.Trim(New Char() {"@"c}) &
                            "] " & "" &
                            " = " & spParameter.ParameterName)
                End If
            Next spParameter

            If asColumns.Count > 0 Then
                strSQL = _
                  strSQL & _
                  " WHERE " & _
                    Join(asColumns.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause. Nothing or whitespace falls back to [ProductID].
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDttblProduct
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return dtData
    End Function 'GetDataTableLikeSort

    ''' <summary>
    ''' Returns a table, possibly empty, holding the rows for one ProductID. GetDataRow(Integer)
    ''' runs the same query but returns only the first row or Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(
            ByVal intProductID As Integer) As clsDttblProduct

        Dim dtData As clsDttblProduct
        Dim strSQL As String

        Try
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]" & _
                    " WHERE [ProductID] = @ProductID"

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    ' Inferred as a SQL int from the Integer argument.
                    cmSelect.Parameters.AddWithValue("@ProductID", intProductID)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDttblProduct
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return dtData
    End Function 'GetDataTable

    ''' <summary>
    ''' Key filter plus a validated sort. With a single key the sort only matters if several rows
    ''' share that ProductID.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal intProductID As Integer) As clsDttblProduct

        Dim dtData As clsDttblProduct
        Dim strSQL As String

        Try
            ' ValidateOrderBy is called while the SQL text is being built, so an invalid sort
            ' fails before the connection opens.
            strSQL = _
                    "SELECT" & _
                        " [ProductID]," & _
                        " [ProductDescription]," & _
                        " [ProductFrozen]," & _
                        " [SSMA_TimeStamp]" & _
                    " FROM [tblProduct]" & _
                    " WHERE [ProductID] = @ProductID" & _
                    " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()
                Using cmSelect As New SqlCommand(strSQL, cnDB)
                    ' Only @ProductID is bound. The ORDER BY text is part of the statement itself,
                    ' not a parameter.
                    cmSelect.Parameters.AddWithValue("@ProductID", intProductID)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDttblProduct
                        daData.Fill(dtData)
                    End Using
                End Using
                cnDB.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblProduct.GetDataTable: " & _
                    "Error retrieving data from table ""tblProduct"": " & _
                    ex.Message, ex)
        End Try

        Return dtData
    End Function 'GetDataTableSort

    ''' Allows only column names, brackets, commas, dots and spaces
    ''' in a sort expression.
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
        ' Nothing, an empty and a blank string sort by the primary key. \w covers letters, digits
        ' and underscore, and \s covers any whitespace. The only other characters allowed are
        ' [ ] , and a dot. Names are not checked against the table's columns, so an unknown name
        ' fails at the server.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[ProductID]"
        ' The pattern is the shared g_strOrderByPattern. Every caller invokes this inside its own
        ' Try, so a rejected expression reaches the caller wrapped in a second
        ' ApplicationException.
        If strOrderBy IsNot Nothing AndAlso _
                Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New ApplicationException( _
                    "Invalid sort expression: " & strOrderBy)
        End If
        ' An accepted expression is returned unchanged, surrounding whitespace included, and is
        ' placed into the SQL exactly as given.
        Return strOrderBy
    End Function 'ValidateOrderBy

End Class 'clsDbtblProduct
