' Reads and updates rows of the SQL Server table tblBoatTrip, where each row is addressed by the
' pair fldBoatTripSheetID and fldBoatTripBoatID. The three Update overloads run on a connection
' and transaction that the caller supplies. Every GetDataRow and GetDataTable variant opens its
' own connection from g_strConnectionString, fills a typed clsDttblBoatTrip through a
' SqlDataAdapter and closes the connection again. Methods that take SqlParameter arrays turn each
' parameter name into a bracketed column test or assignment once IsParameterName has accepted it,
' and the Sort variants pass the caller's sort text through OrderByClause before it reaches ORDER
' BY. Each Update and Get method rethrows ThreadAbortException as is and wraps any other failure,
' including its own validation errors, in an ApplicationException whose message starts with a
' clsDbtblBoatTrip method name.
Partial Friend Class clsDbtblBoatTrip

#Region "Data Access Methods"
    ' Table "tblBoatTrip": Update
    ' ----------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal intfldBoatTripSheetID As Integer, _
        ByVal intfldBoatTripBoatID As Integer, _
        ByVal intfldBoatTripNoPots As Nullable(Of Integer), _
        ByVal sngfldBoatTripMoonPhase As Nullable(Of Single), _
        ByVal sngfldBoatTripTemp As Nullable(Of Single))

        ' Purpose: Update a record in table "tblBoatTrip"
        ' ----------------------------------------------------------------

        Try

            ' Only the three data columns are assigned. The two key columns appear only in WHERE,
            ' so this statement never moves a row to another key, and SSMA_TimeStamp is neither
            ' written nor compared.
            Dim strSQL As String = "" _
                & "UPDATE [tblBoatTrip] SET " _
                & "[fldBoatTripNoPots] = @fldBoatTripNoPots, " _
                & "[fldBoatTripMoonPhase] = @fldBoatTripMoonPhase, " _
                & "[fldBoatTripTemp] = @fldBoatTripTemp" _
                & " WHERE " _
                & "[fldBoatTripSheetID] = @fldBoatTripSheetID AND " _
                & "[fldBoatTripBoatID] = @fldBoatTripBoatID" _
                & ""

            ' The command joins the caller's transaction, so the change commits or rolls back with
            ' it. The connection must already be open, because ExecuteNonQuery does not open it.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Key parameters are given SqlDbType.Int explicitly rather than inferred, in line
                ' with the Int and Real types set on the data columns below.
                scCmd.Parameters.Add("@fldBoatTripSheetID", SqlDbType.Int).Value = intfldBoatTripSheetID
                scCmd.Parameters.Add("@fldBoatTripBoatID", SqlDbType.Int).Value = intfldBoatTripBoatID
                ' A Nullable with no value is sent as DBNull.Value, so the column becomes NULL.
                ' For example, NoPots = Nothing writes NULL, while NoPots = 12 writes 12.
                If Not intfldBoatTripNoPots.HasValue Then
                    scCmd.Parameters.Add("@fldBoatTripNoPots", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@fldBoatTripNoPots", SqlDbType.Int).Value = intfldBoatTripNoPots
                End If
                ' The moon phase and temperature branches follow the same NULL rule and use
                ' SqlDbType.Real, the single-precision type that matches the Single arguments.
                If Not sngfldBoatTripMoonPhase.HasValue Then
                    scCmd.Parameters.Add("@fldBoatTripMoonPhase", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@fldBoatTripMoonPhase", SqlDbType.Real).Value = sngfldBoatTripMoonPhase
                End If
                If Not sngfldBoatTripTemp.HasValue Then
                    scCmd.Parameters.Add("@fldBoatTripTemp", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@fldBoatTripTemp", SqlDbType.Real).Value = sngfldBoatTripTemp
                End If

                ' The affected-row count is discarded, so a key pair that matches no row completes
                ' without error and changes nothing.
                scCmd.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' Rethrown unchanged so that a thread abort is not turned into a data error by the
            ' wrapper below.
            Throw
        Catch exp As System.Exception
            ' Any other failure becomes an ApplicationException whose message carries the original
            ' text and whose InnerException keeps the original error and its stack.
            Throw New System.ApplicationException("clsDbtblBoatTrip.Update: Error updating record in table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

    End Sub

    ' Table "tblBoatTrip": Update with DataRow
    ' ----------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal drRow As clsDrtblBoatTrip)

        ' Purpose: Update a record in table "tblBoatTrip" using a DataRow
        ' ----------------------------------------------------------------

        Try

            ' Same statement as the typed overload; only the source of the values differs.
            Dim strSQL As String = "" _
                & "UPDATE [tblBoatTrip] SET " _
                & "[fldBoatTripNoPots] = @fldBoatTripNoPots, " _
                & "[fldBoatTripMoonPhase] = @fldBoatTripMoonPhase, " _
                & "[fldBoatTripTemp] = @fldBoatTripTemp" _
                & " WHERE " _
                & "[fldBoatTripSheetID] = @fldBoatTripSheetID AND " _
                & "[fldBoatTripBoatID] = @fldBoatTripBoatID" _
                & ""

            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Values are taken straight from the typed row by column name, so a DBNull held in
                ' the row is sent as NULL without the HasValue checks the typed overload needs.
                ' The keys come from the same row, so the row must carry the key of the record to
                ' change.
                scCmd.Parameters.Add("@fldBoatTripSheetID", SqlDbType.Int).Value = drRow("fldBoatTripSheetID")
                scCmd.Parameters.Add("@fldBoatTripBoatID", SqlDbType.Int).Value = drRow("fldBoatTripBoatID")
                scCmd.Parameters.Add("@fldBoatTripNoPots", SqlDbType.Int).Value = drRow("fldBoatTripNoPots")
                scCmd.Parameters.Add("@fldBoatTripMoonPhase", SqlDbType.Real).Value = drRow("fldBoatTripMoonPhase")
                scCmd.Parameters.Add("@fldBoatTripTemp", SqlDbType.Real).Value = drRow("fldBoatTripTemp")

                scCmd.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            ' The message text is identical to the typed overload's, so only the inner exception
            ' and stack show which overload failed.
            Throw New System.ApplicationException("clsDbtblBoatTrip.Update: Error updating record in table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

    End Sub

    ' Table "tblBoatTrip": Update with SqlParameters
    ' ----------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal intfldBoatTripSheetID As Integer, _
        ByVal intfldBoatTripBoatID As Integer, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Purpose: Update a record in table "tblBoatTrip" using SqlParameters
        ' ----------------------------------------------------------------

        Dim strData As String
        ' Collects one "[column] = @column" assignment per caller parameter; together these form
        ' the SET list.
        Dim lstData As New List(Of String)

        Try

            ' Each parameter name doubles as the column name, so a parameter named
            ' "@fldBoatTripTemp" updates column fldBoatTripTemp. A name that matches no column
            ' makes the server reject the statement, and that error is then wrapped below.
            For Each spParam As SqlClient.SqlParameter In aspParams

                ' This check gives a more specific message when the "@" is missing.
                ' IsParameterName repeats the check and also rejects anything but letters, digits
                ' and underscores after the "@", which keeps the name usable unescaped inside
                ' square brackets.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not IsParameterName(spParam.ParameterName) Then
                    Throw New System.ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                Else
                    ' TrimStart removes only the leading "@". Since IsParameterName allows no
                    ' further "@", this yields the same column name as the Trim used by the select
                    ' methods.
                    lstData.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' For example, parameters @fldBoatTripNoPots and @fldBoatTripTemp yield
            ' "[fldBoatTripNoPots] = @fldBoatTripNoPots, [fldBoatTripTemp] = @fldBoatTripTemp".
            strData = String.Join(", ", lstData.ToArray)

            ' Only the columns the caller passed are changed; every other column keeps its stored
            ' value. The WHERE keys come from the two integer arguments, not from the parameter
            ' list.
            Dim strSQL As String = "" _
                & "UPDATE [tblBoatTrip] SET " & strData _
                & " WHERE " _
                & "[fldBoatTripSheetID] = @fldBoatTripSheetID AND " _
                & "[fldBoatTripBoatID] = @fldBoatTripBoatID" _
                & ""

            ' As in the other Update overloads, this runs inside the caller's transaction on the
            ' caller's open connection.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCmd.Parameters.Add("@fldBoatTripSheetID", SqlDbType.Int).Value = intfldBoatTripSheetID
                scCmd.Parameters.Add("@fldBoatTripBoatID", SqlDbType.Int).Value = intfldBoatTripBoatID
                ' The caller's own SqlParameter objects are attached here, so the same objects
                ' supply both the names used in the SET list and their values.
                scCmd.Parameters.AddRange(aspParams)

                ' As with the other overloads, zero affected rows is not reported.
                scCmd.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.Update: Error updating record in table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

    End Sub

    ' Table "tblBoatTrip": Typed Select Single
    ' ----------------------------------------------------------------
    Friend Shared Function GetDataRow() As clsDrtblBoatTrip

        ' Purpose: Select a single record from table "tblBoatTrip"
        ' ----------------------------------------------------------------

        Dim drSingle As clsDrtblBoatTrip = Nothing

        Try

            ' The column list is the same for every read, so each typed table receives the same
            ' six columns, SSMA_TimeStamp included.
            Dim strSQL As String = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            ' Reads use a fresh connection of their own rather than a caller's connection, so they
            ' run outside any transaction the caller holds for the Update methods.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        ' The typed table lives only inside this block; the method keeps only the
                        ' row reference taken from it.
                        Using dtData As New clsDttblBoatTrip

                            ' Fill table
                            sdaAdapter.Fill(dtData)

                            ' With no WHERE or ORDER BY, the whole table is fetched and the first
                            ' row the server returns is kept. An empty table leaves drSingle as
                            ' Nothing.
                            If (dtData.Rows.Count > 0) Then
                                ' The DataRow from Rows is narrowed to clsDrtblBoatTrip on
                                ' assignment, which holds because the adapter filled a
                                ' clsDttblBoatTrip.
                                drSingle = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The connection is closed explicitly before the Using disposes it. If an
                ' exception occurs first, the Using still disposes the connection.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        ' A return of Nothing means no row was found, whereas a thrown ApplicationException means
        ' the read itself failed.
        Return (drSingle)
    End Function

    ' Table "tblBoatTrip": Typed Select Single with SqlParameters
    ' ----------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblBoatTrip

        ' Purpose: Select a single record from table "tblBoatTrip"
        '          using optional SqlParameters to filter data
        ' ----------------------------------------------------------------

        Dim drSingle As clsDrtblBoatTrip = Nothing
        Dim strSQL As String
        Dim lstData As New List(Of String)

        Try

            ' Filtered single-row read. The WHERE clause is built next from the caller's
            ' parameters.
            strSQL = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            ' Each parameter becomes an equality test on the column named by its parameter name.
            ' For example, @fldBoatTripSheetID and @fldBoatTripBoatID with values 4 and 2 produce
            ' "WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] =
            ' @fldBoatTripBoatID", and those values are bound to the names.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not IsParameterName(spParam.ParameterName) Then
                    Throw New System.ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                Else
                    lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters no WHERE is added, so the call behaves like the parameterless
            ' GetDataRow.
            If lstData.Count > 0 Then
                strSQL &= " WHERE " & Join(lstData.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The same parameter objects that named the columns now supply the values, so
                    ' the names in the SQL text and in the collection always agree.
                    scCmd.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        Using dtData As New clsDttblBoatTrip

                            ' Fill table
                            sdaAdapter.Fill(dtData)

                            ' Several rows can match when the filter does not fix both key
                            ' columns; only the first one returned is kept.
                            If (dtData.Rows.Count > 0) Then
                                drSingle = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (drSingle)
    End Function

    ' Table "tblBoatTrip": Typed Select Single with filtering on a LIKE statement, typically on a character or string-type field
    ' ---------------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblBoatTrip

        ' Purpose: Select a single record from table "tblBoatTrip"
        '          using optional SqlParameters to filter data
        '          using a LIKE statement, typically on a character or string-type field
        ' ----------------------------------------------------------------

        Dim drSingle As clsDrtblBoatTrip = Nothing
        Dim strSQL As String
        Dim lstData As New List(Of String)

        Try

            ' Same shape as the filtered GetDataRow, except that string values are matched with
            ' LIKE.
            strSQL = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not IsParameterName(spParam.ParameterName) Then
                    Throw New System.ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                Else
                    ' The operator is chosen from the runtime type of Value, not from the declared
                    ' SqlDbType. A String value gets LIKE, so the caller supplies any wildcards,
                    ' for example "%" for any run of characters; every other value type gets "=".
                    If TypeOf (spParam.Value) Is String Then
                        lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            ' All conditions are joined with AND, so a row must pass every LIKE and equality test
            ' to be returned.
            If lstData.Count > 0 Then
                strSQL &= " WHERE " & Join(lstData.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCmd.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        Using dtData As New clsDttblBoatTrip

                            ' Fill table
                            sdaAdapter.Fill(dtData)

                            If (dtData.Rows.Count > 0) Then
                                drSingle = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (drSingle)
    End Function

    ' Table "tblBoatTrip": Select Single
    ' ----------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal intfldBoatTripSheetID As Integer, _
        ByVal intfldBoatTripBoatID As Integer) As clsDrtblBoatTrip

        ' Purpose: Select a single record from table "tblBoatTrip"
        ' ----------------------------------------------------------------

        Dim drSingle As clsDrtblBoatTrip = Nothing

        Try

            ' Fixed lookup on both key columns, the same pair the Update methods use in their
            ' WHERE clause.
            Dim strSQL As String = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & " WHERE " _
                & "[fldBoatTripSheetID] = @fldBoatTripSheetID AND " _
                & "[fldBoatTripBoatID] = @fldBoatTripBoatID" _
                & ""

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' AddWithValue infers SqlDbType.Int from the Integer arguments, the same type
                    ' Update sets explicitly.
                    scCmd.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                    scCmd.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        Using dtData As New clsDttblBoatTrip

                            ' Fill table
                            sdaAdapter.Fill(dtData)

                            ' No match leaves drSingle as Nothing. If several rows match, only the
                            ' first is returned.
                            If (dtData.Rows.Count > 0) Then
                                drSingle = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (drSingle)
    End Function

    ' Table "tblBoatTrip": Complete Select
    ' ----------------------------------------------------------------
    Friend Shared Function GetDataTable() As clsDttblBoatTrip

        ' Purpose: Select all records from table "tblBoatTrip"
        ' ----------------------------------------------------------------

        Dim dtData As clsDttblBoatTrip

        Try

            ' Unfiltered read of every row in the table.
            Dim strSQL As String = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        ' Fill table
                        dtData = New clsDttblBoatTrip
                        ' The filled table is returned rather than disposed, so the caller owns
                        ' it. An empty result is an empty table, never Nothing.
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (dtData)
    End Function

    ' Table "tblBoatTrip": Complete Select with Sort Order
    ' ----------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblBoatTrip

        ' Purpose: Select all records from table "tblBoatTrip"
        '          using a user-defined sort order
        ' ----------------------------------------------------------------

        Dim dtData As clsDttblBoatTrip

        Try

            ' The sort text is never inserted as given. OrderByClause rebuilds it from validated
            ' column names and directions and throws on anything else, and the Catch below wraps
            ' that error.
            Dim strSQL As String = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & " ORDER BY " & OrderByClause(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        ' Fill table
                        dtData = New clsDttblBoatTrip
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (dtData)

    End Function

    ' Table "tblBoatTrip": Typed Select using SqlParameter
    ' ----------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatTrip

        ' Purpose: Select certain records from table "tblBoatTrip"
        '          using SqlParameters to filter data
        ' ----------------------------------------------------------------

        Dim dtData As clsDttblBoatTrip
        Dim strSQL As String
        Dim lstData As New List(Of String)

        Try

            ' Filtered table read. The WHERE clause is built as in the filtered GetDataRow, but
            ' every matching row is returned.
            strSQL = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not IsParameterName(spParam.ParameterName) Then
                    Throw New System.ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                Else
                    lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' No parameters means no WHERE clause, and the full table is returned.
            If lstData.Count > 0 Then
                strSQL &= " WHERE " & Join(lstData.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCmd.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        ' Fill table
                        dtData = New clsDttblBoatTrip
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (dtData)

    End Function

    ' Table "tblBoatTrip": Typed Select using SqlParameter with Sort Order
    ' ---------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatTrip

        ' Purpose: Select certain records from table "tblBoatTrip"
        '          using SqlParameters to filter data
        '          using a user-defined sort order
        ' ----------------------------------------------------------------

        Dim dtData As clsDttblBoatTrip
        Dim strSQL As String
        Dim lstData As New List(Of String)

        Try

            ' Combines the equality filter with a sort. The WHERE clause is appended first and
            ' ORDER BY last, the order SQL requires.
            strSQL = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not IsParameterName(spParam.ParameterName) Then
                    Throw New System.ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                Else
                    lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstData.Count > 0 Then
                strSQL &= " WHERE " & Join(lstData.ToArray, " AND ")
            End If

            ' For example, strOrderBy "fldBoatTripBoatID desc" appends " ORDER BY
            ' [fldBoatTripBoatID] DESC".
            strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCmd.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        ' Fill table
                        dtData = New clsDttblBoatTrip
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (dtData)

    End Function

    ' Table "tblBoatTrip": Typed Select using SqlParameter and using a LIKE statement, typically on a character or string-type field
    ' -------------------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatTrip

        ' Purpose: Select certain records from table "tblBoatTrip"
        '          using SqlParameters to filter data
        '          using a LIKE statement, typically on a character or string-type field
        ' ----------------------------------------------------------------

        Dim dtData As clsDttblBoatTrip
        Dim strSQL As String
        Dim lstData As New List(Of String)

        Try

            ' Table-returning counterpart of GetDataRowLike.
            strSQL = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not IsParameterName(spParam.ParameterName) Then
                    Throw New System.ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                Else
                    ' As in GetDataRowLike, a String value selects LIKE and any other value
                    ' selects "="; a DBNull.Value is not a String, so it gets "=".
                    If TypeOf (spParam.Value) Is String Then
                        lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            If lstData.Count > 0 Then
                strSQL &= " WHERE " & Join(lstData.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCmd.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        ' Fill table
                        dtData = New clsDttblBoatTrip
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (dtData)

    End Function

    ' Table "tblBoatTrip": Typed Select with LIKE, using SqlParameter with Sort Order
    ' --------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatTrip

        ' Purpose: Select certain records from table "tblBoatTrip"
        '          using SqlParameters to filter data
        '          using a LIKE statement, typically on a character or string-type field
        '          using a user-defined sort order
        ' ----------------------------------------------------------------

        Dim dtData As clsDttblBoatTrip
        Dim strSQL As String
        Dim lstData As New List(Of String)

        Try

            ' LIKE filter plus sort; the order clause is appended after the WHERE clause.
            strSQL = "" _
                & "SELECT " _
                & "[fldBoatTripSheetID], " _
                & "[fldBoatTripBoatID], " _
                & "[fldBoatTripNoPots], " _
                & "[fldBoatTripMoonPhase], " _
                & "[fldBoatTripTemp], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblBoatTrip]" _
                & ""

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not IsParameterName(spParam.ParameterName) Then
                    Throw New System.ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf (spParam.Value) Is String Then
                        lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        lstData.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            If lstData.Count > 0 Then
                strSQL &= " WHERE " & Join(lstData.ToArray, " AND ")
            End If

            ' Sort handling is the same as in GetDataTableSort. A blank strOrderBy fails
            ' validation instead of dropping the clause.
            strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCmd.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)

                        ' Fill table
                        dtData = New clsDttblBoatTrip
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exp.Message, exp)
        End Try

        Return (dtData)

    End Function

    Private Shared Function IsParameterName(ByVal strName As String) As Boolean
        ' A length below 2 rules out an empty string or a lone "@". The StartsWith test lets the
        ' function stand on its own, even though callers check the "@" first.
        If strName.Length < 2 OrElse Not strName.StartsWith("@") Then Return False
        For Each chName As Char In strName.Substring(1)
            ' Char.IsLetterOrDigit accepts Unicode letters and digits as well as ASCII ones.
            ' Spaces, brackets, quotes and punctuation all return False, so the name can go
            ' between square brackets without escaping.
            If Not (Char.IsLetterOrDigit(chName) OrElse chName = "_"c) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Turns the caller's sort text into a comma-separated list of bracketed column names, each
    ''' with an optional upper-case ASC or DESC, and throws on any input that does not fit.
    ''' </summary>
    Private Shared Function OrderByClause(ByVal strOrderBy As String) As String
        Dim lstTerms As New List(Of String)
        ' Terms are split on every comma, so an empty string or a trailing comma yields an empty
        ' term, which fails the pattern.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Apart from surrounding whitespace, each term must be either a bracketed name in
            ' which "]]" stands for "]" or a bare run of characters with no whitespace or
            ' brackets, optionally followed by ASC or DESC in any case. Anything else, such as
            ' extra words, fails.
            Dim mtTerm As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(strTerm, _
                "^\s*(?:\[(?<col>(?:[^\]]|\]\])+)\]|(?<col>[^\s\[\]]+))(?:\s+(?<dir>ASC|DESC))?\s*$", _
                System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' The message includes the whole input. Because callers invoke this inside their Try,
            ' the error reaches them wrapped in their own ApplicationException.
            If Not mtTerm.Success Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If
            ' In bracketed names "]" arrives doubled, and undoing that gives the plain name; for
            ' example "[a]]b]" yields a]b.
            Dim strColumn As String = mtTerm.Groups("col").Value.Replace("]]", "]")
            ' Re-escaping every "]" and bracketing the result means the column always reads as a
            ' single identifier. The example a]b becomes "[a]]b]" again, and a bare fld becomes
            ' "[fld]".
            Dim strTermSQL As String = "[" & strColumn.Replace("]", "]]") & "]"
            ' The direction is normalised to upper-case ASC or DESC. Without one, the server's
            ' default ascending order applies.
            If mtTerm.Groups("dir").Success Then
                strTermSQL &= " " & mtTerm.Groups("dir").Value.ToUpperInvariant()
            End If
            lstTerms.Add(strTermSQL)
        Next
        ' For example, " fldBoatTripSheetID , [fldBoatTripBoatID] desc" returns
        ' "[fldBoatTripSheetID], [fldBoatTripBoatID] DESC".
        Return String.Join(", ", lstTerms.ToArray)
    End Function
#End Region

End Class
