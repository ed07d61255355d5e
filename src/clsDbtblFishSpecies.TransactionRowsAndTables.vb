' Reads rows from the SQL Server table tblFishSpecies and returns them as a typed dataset, a typed
' data table or a single typed row. Every method selects the same seven columns. The filtered
' overloads build a WHERE clause from the caller's SqlParameter array: each parameter's name,
' minus its '@', becomes a column name, and the conditions are joined with AND. The Like variants
' compare String values with LIKE and everything else with =. Commands run on the caller's
' connection and, except in GetRecordLike, inside the caller's transaction. Any failure is
' rethrown as an ApplicationException that wraps the original, except a thread abort, which passes
' through unchanged.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Seafood_Management_System.clsDstblFishSpecies

#End Region

Partial Friend NotInheritable Class clsDbtblFishSpecies

#Region " Select Commands "

    ''' <summary>
    ''' Fills a new typed dataset with the matching rows under the table name "tblFishSpecies".
    ''' Unlike the other filtered methods, it takes no transaction, so the command is built from the
    ''' connection alone. With no parameters there is no WHERE clause and every row is returned.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter() _
        ) As clsDstblFishSpecies
        'This function mimics the former Access method of specifying criteria
        'instead of constructing a formal WHERE clause. This WHERE clause
        'automatically AND's field values together, and uses LIKE for
        'String fields.
        Try
            Dim strSQL As String
            ' Collects one condition per parameter, in the order the parameters were passed, so
            ' the WHERE clause lists the columns in the caller's order.
            Dim alsNames As New List(Of String)

            strSQL = "SELECT " & _
                 "[FishSpeciesID], " & _
                 "[FishSpeciesCommonName], " & _
                 "[FishSpeciesName], " & _
                 "[FishSpeciesKg], " & _
                 "[FishSpeciesIDMatch], " & _
                 "[FishSpeciesReject], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            Dim spParam As SqlParameter
            ' Each parameter name must match a column name after its '@' is removed, because that
            ' name is written into the SQL as the column in square brackets. For example,
            ' @FishSpeciesName = "Sal%" and @FishSpeciesReject = True produce "WHERE
            ' [FishSpeciesName] LIKE @FishSpeciesName AND [FishSpeciesReject] =
            ' @FishSpeciesReject".
            For Each spParam In aspParams

                'Check for improperly formed parameter names
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    ' This throw happens inside the Try, so the caller receives it wrapped in a
                    ' second ApplicationException whose message starts with the method's own
                    ' prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Note: we don't add quotes around [Value] because ADO.NET takes care of
                '   that for us (and 2/2000 only)
                If TypeOf spParam.Value Is String Then
                    'String criteria uses SQL LIKE syntax
                    'Note: since we don't add quotes, we need to add % around LIKE arguments
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'Non-string criteria assumes SQL = syntax
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause (if any)
            If (alsNames.Count > 0) Then
                ' Join puts " AND " between the conditions and adds nothing for a single one, so
                ' one parameter yields a plain "WHERE [col] = @col".
                strSQL &= " WHERE " & Join(alsNames.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The same parameter objects that produced the WHERE text are attached here, so
                ' each placeholder in the SQL has a matching parameter. A SqlParameter can belong
                ' to only one parameter collection, so callers need fresh instances for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Assigning the function name first means the new dataset is what gets
                    ' returned once Fill completes. If Fill throws, the Catch rethrows and nothing
                    ' is returned.
                    GetRecordLike = New clsDstblFishSpecies
                    ' Passing the source table name makes the adapter load the rows into the
                    ' dataset's "tblFishSpecies" table instead of a default-named table.
                    sdaAdapter.Fill(GetRecordLike, "tblFishSpecies")
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            ' Rethrown as-is so that a thread abort is not disguised as a data-access
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' The inner exception is kept, so the SQL Server error details stay available to the
            ' caller behind this generic message.
            Throw New ApplicationException("clsDbtblFishSpecies.GetRecord: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

#Region " Strongly-typed data row "

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. The query has
    ''' no ORDER BY, so SQL Server does not define which row comes first.
    ''' </summary>
    Friend Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
        ) As clsDrtblFishSpecies
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtb As New clsDttblFishSpecies
                        sdaAdapter.Fill(dtb)
                        ' Only the first row is handed back, even when the table holds several.
                        ' The cast works because the typed table creates rows of the typed row
                        ' class.
                        If (dtb.Rows.Count > 0) Then
                            Return CType(dtb.Rows(0), clsDrtblFishSpecies)
                        End If
                    End Using
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
        ' Reached only when Fill returned zero rows. Errors never get here, because the Catch
        ' always throws.
        Return Nothing
    End Function

    Friend Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
        ) As clsDrtblFishSpecies
        Try
            Dim strSQL As String
            Dim alsNames As New List(Of String)

            strSQL = "SELECT " & _
                 "[FishSpeciesID], " & _
                 "[FishSpeciesCommonName], " & _
                 "[FishSpeciesName], " & _
                 "[FishSpeciesKg], " & _
                 "[FishSpeciesIDMatch], " & _
                 "[FishSpeciesReject], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams

                'Check for improperly formed parameter names
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    ' As in the other filtered methods, this is raised inside the Try and reaches
                    ' the caller wrapped in a second ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Note: we don't add quotes around [Value] because ADO.NET takes care of
                '   that for us (and 2/2000 only)
                'All values use SQL = syntax
                alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            'Add WHERE clause (if any)
            If (alsNames.Count > 0) Then
                ' With an empty parameter array this is skipped, and the method behaves like the
                ' parameterless GetDataRow.
                strSQL &= " WHERE " & Join(alsNames.ToArray(), " AND ")
            End If

            ' The command joins stTransaction, so the read sees changes not yet committed in that
            ' transaction. Nothing may be passed when no transaction is open.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtb As New clsDttblFishSpecies
                        sdaAdapter.Fill(dtb)
                        If (dtb.Rows.Count > 0) Then
                            Return CType(dtb.Rows(0), clsDrtblFishSpecies)
                        End If
                    End Using
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Works like the exact-match GetDataRow, but String values are compared with LIKE, so the
    ''' caller includes '%' or '_' in the value, for example "Tun%". The first matching row is
    ''' returned, or Nothing. When several rows match, which one is first is not defined, because
    ''' there is no ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
        ) As clsDrtblFishSpecies
        Try
            Dim strSQL As String
            Dim alsNames As New List(Of String)

            strSQL = "SELECT " & _
                 "[FishSpeciesID], " & _
                 "[FishSpeciesCommonName], " & _
                 "[FishSpeciesName], " & _
                 "[FishSpeciesKg], " & _
                 "[FishSpeciesIDMatch], " & _
                 "[FishSpeciesReject], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams

                'Check for improperly formed parameter names
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Note: we don't add quotes around [Value] because ADO.NET takes care of
                '   that for us (and 2/2000 only)
                If TypeOf spParam.Value Is String Then
                    'String criteria uses SQL LIKE syntax
                    'Note: since we don't add quotes, we need to add % around LIKE arguments
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'Non-string criteria assumes SQL = syntax
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause (if any)
            If (alsNames.Count > 0) Then
                strSQL &= " WHERE " & Join(alsNames.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtb As New clsDttblFishSpecies
                        sdaAdapter.Fill(dtb)
                        ' Zero matches falls through to the Return Nothing after the Try, so
                        ' callers must check for Nothing before reading columns.
                        If (dtb.Rows.Count > 0) Then
                            Return CType(dtb.Rows(0), clsDrtblFishSpecies)
                        End If
                    End Using
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Looks up a single row by FishSpeciesID and returns Nothing if no row has that ID. The ID is
    ''' sent as a parameter, not written into the SQL text.
    ''' </summary>
    Friend Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal intFishSpeciesID As Integer _
        ) As clsDrtblFishSpecies
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Integer argument, which gives an int
                ' parameter for @FishSpeciesID.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtb As New clsDttblFishSpecies
                        sdaAdapter.Fill(dtb)
                        If (dtb.Rows.Count > 0) Then
                            ' If more than one row carries the same ID, only the first is
                            ' returned.
                            Return CType(dtb.Rows(0), clsDrtblFishSpecies)
                        End If
                    End Using
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
        Return Nothing
    End Function

#End Region

#Region " Strongly-typed data table "

    ''' <summary>
    ''' Returns a new typed table holding every row of tblFishSpecies, which is empty, not Nothing,
    ''' when the table has no rows.
    ''' </summary>
    Friend Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The typed table is created before Fill, so the adapter loads into its schema
                    ' and the caller gets rows of the typed row class.
                    GetDataTable = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row sorted by strOrderBy. The order text is appended to the SQL as-is, not as
    ''' a parameter, so it must be a valid ORDER BY list such as "[FishSpeciesName] DESC".
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String

            ' An empty strOrderBy leaves "ORDER BY" with nothing after it. SQL Server then rejects
            ' the query, and the caller receives the wrapped ApplicationException.
            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]" & _
                " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row that exactly equals all the parameter values, or all rows when no
    ''' parameters are given. It builds the WHERE clause the same way as the exact-match GetDataRow
    ''' but keeps every matching row.
    ''' </summary>
    Friend Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String
            Dim alsNames As New List(Of String)

            strSQL = "SELECT " & _
                 "[FishSpeciesID], " & _
                 "[FishSpeciesCommonName], " & _
                 "[FishSpeciesName], " & _
                 "[FishSpeciesKg], " & _
                 "[FishSpeciesIDMatch], " & _
                 "[FishSpeciesReject], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams

                'Check for improperly formed parameter names
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Note: we don't add quotes around [Value] because ADO.NET takes care of
                '   that for us (and 2/2000 only)
                'All values use SQL = syntax
                alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            'Add WHERE clause (if any)
            If (alsNames.Count > 0) Then
                ' The conditions are all joined with AND, so adding a parameter can only narrow
                ' the result. No OR is ever produced.
                strSQL &= " WHERE " & Join(alsNames.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' An empty result still yields a typed table with no rows, never Nothing.
                    GetDataTable = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The sorted form of the exact-match GetDataTable. The WHERE clause is built first and the
    ''' ORDER BY text is appended after it, because SQL requires that clause order.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String
            Dim alsNames As New List(Of String)

            strSQL = "SELECT " & _
                 "[FishSpeciesID], " & _
                 "[FishSpeciesCommonName], " & _
                 "[FishSpeciesName], " & _
                 "[FishSpeciesKg], " & _
                 "[FishSpeciesIDMatch], " & _
                 "[FishSpeciesReject], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams

                'Check for improperly formed parameter names
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Note: we don't add quotes around [Value] because ADO.NET takes care of
                '   that for us (and 2/2000 only)
                'All values use SQL = syntax
                alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            'Add WHERE clause (if any)
            If (alsNames.Count > 0) Then
                strSQL &= " WHERE " & Join(alsNames.ToArray(), " AND ")
            End If

            'Add ORDER BY clause
            strSQL &= " ORDER BY " & strOrderBy

            ' By now the SQL text has the form "SELECT ... FROM [tblFishSpecies] WHERE ... ORDER
            ' BY ...". The WHERE part is absent when aspParams is empty, but the ORDER BY is
            ' always present.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataTableLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String
            Dim alsNames As New List(Of String)

            strSQL = "SELECT " & _
                 "[FishSpeciesID], " & _
                 "[FishSpeciesCommonName], " & _
                 "[FishSpeciesName], " & _
                 "[FishSpeciesKg], " & _
                 "[FishSpeciesIDMatch], " & _
                 "[FishSpeciesReject], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams

                'Check for improperly formed parameter names
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Note: we don't add quotes around [Value] because ADO.NET takes care of
                '   that for us (and 2/2000 only)
                If TypeOf spParam.Value Is String Then
                    'String criteria uses SQL LIKE syntax
                    'Note: since we don't add quotes, we need to add % around LIKE arguments
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'Non-string criteria assumes SQL = syntax
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause (if any)
            If (alsNames.Count > 0) Then
                strSQL &= " WHERE " & Join(alsNames.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' As with the other table methods, the result is a new typed table that is
                    ' filled in place.
                    GetDataTableLike = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with a caller-supplied ORDER BY. The sort
    ''' text is added after the WHERE clause and is never parameterised.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String
            Dim alsNames As New List(Of String)

            strSQL = "SELECT " & _
                 "[FishSpeciesID], " & _
                 "[FishSpeciesCommonName], " & _
                 "[FishSpeciesName], " & _
                 "[FishSpeciesKg], " & _
                 "[FishSpeciesIDMatch], " & _
                 "[FishSpeciesReject], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams

                'Check for improperly formed parameter names
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Note: we don't add quotes around [Value] because ADO.NET takes care of
                '   that for us (and 2/2000 only)
                If TypeOf spParam.Value Is String Then
                    'String criteria uses SQL LIKE syntax
                    'Note: since we don't add quotes, we need to add % around LIKE arguments
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'Non-string criteria assumes SQL = syntax
                    alsNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause (if any)
            If (alsNames.Count > 0) Then
                strSQL &= " WHERE " & Join(alsNames.ToArray(), " AND ")
            End If

            'Add ORDER BY clause
            strSQL &= " ORDER BY " & strOrderBy

            ' All parameters are attached at once, after the SQL text is complete, so the
            ' placeholder names in the WHERE clause line up with the names in aspParams.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed table holding the row or rows with the given FishSpeciesID, or an empty
    ''' table when none match. This is the table-valued counterpart of the GetDataRow overload that
    ''' takes an ID.
    ''' </summary>
    Friend Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal intFishSpeciesID As Integer _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The ID is bound as a typed parameter, so the WHERE text itself is the same for
                ' every ID.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows with the given FishSpeciesID, sorted by strOrderBy. The sort text is
    ''' concatenated directly after the parameterised WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal intFishSpeciesID As Integer _
        ) As clsDttblFishSpecies
        Try
            Dim strSQL As String

            ' The sort only changes the result when more than one row shares the same
            ' FishSpeciesID.
            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDttblFishSpecies
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

#End Region

#Region " Dataset "

    ''' <summary>
    ''' Returns a new typed dataset whose "tblFishSpecies" table holds every row. This matches
    ''' GetRecordLike with no parameters, except that this command joins the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
        ) As clsDstblFishSpecies
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New clsDstblFishSpecies
                    ' The table name must match the typed dataset's table so that rows load into
                    ' it and not into a new table added by the adapter.
                    sdaAdapter.Fill(GetDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row sorted by strOrderBy inside a new typed dataset. The sort text is appended
    ''' unparameterised, so an empty or invalid value fails when the query runs.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
        ) As clsDstblFishSpecies
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                "[FishSpeciesID], " & _
                "[FishSpeciesCommonName], " & _
                "[FishSpeciesName], " & _
                "[FishSpeciesKg], " & _
                "[FishSpeciesIDMatch], " & _
                "[FishSpeciesReject], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]" & _
                " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDstblFishSpecies
                    ' Fill keeps the row order SQL Server returns, so the dataset's table holds
                    ' the rows in the requested order.
                    sdaAdapter.Fill(GetDataSetSort, "tblFishSpecies")
                End Using
            End Using
        Catch thx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
            "Error retrieving data from table ""tblFishSpecies"": " & _
            ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

End Class
