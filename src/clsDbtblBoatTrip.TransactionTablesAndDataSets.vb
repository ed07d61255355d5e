' Reads rows of tblBoatTrip into clsDttblBoatTrip or clsDstblBoatTrip objects. Each method builds
' one SELECT over the same six columns and runs it on the caller's connection and optional
' transaction through a SqlDataAdapter. Filters come from one of two sources: a fixed pair of
' integer key values, or caller-supplied SqlParameters whose names, minus the '@', become column
' names joined with AND. The Like variants use LIKE for string-valued parameters, and the Sort
' variants append the caller's ORDER BY text. Every method re-raises ThreadAbortException
' unchanged and wraps any other failure in an ApplicationException that names the method family
' and the table.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBoatTrip

#Region "Select"

#Region "GetDataTable"

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            ' The six-column list is identical in every method here, so callers can rely on the
            ' same columns whichever overload filled the result.
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Each parameter name doubles as a column name. For example, @fldBoatTripNoPots yields
            ' "[fldBoatTripNoPots] = @fldBoatTripNoPots", and that name must match a tblBoatTrip
            ' column or SQL Server rejects the query.
            For Each spParameter In aspParams
                ' This exception is raised inside the Try, so the generic Catch below wraps it.
                ' The caller sees the "clsDbtblBoatTrip.GetDataTable: Error retrieving..." message
                ' with this one as the inner exception.
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@fldBoatTripTemp" becomes the
                ' bracketed column [fldBoatTripTemp].
                strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            ' With an empty ParamArray the list stays empty and no WHERE clause is added, so every
            ' row is read. Two parameters give "WHERE [a] = @a AND [b] = @b".
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' strOrderBy is appended as written, after any WHERE. It must be a complete ORDER BY
            ' expression list; an empty string leaves a bare "ORDER BY" that SQL Server rejects,
            ' and that error surfaces wrapped by the Catch.
            strSQL &= " ORDER BY " & strOrderBy

            ' The transaction may be Nothing. When one is given, it must belong to scConnection or
            ' executing the command fails.
            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects are placed into this command's collection, so
                ' their values are sent under the same names used in the WHERE text. An
                ' SqlParameter already held by another command's collection is rejected here, so
                ' each call needs its own parameter objects.
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    ' Assigning to the function name sets the return value before filling. If Fill
                    ' throws, the Catch replaces that value with an exception, so no partly filled
                    ' object reaches the caller.
                    GetDataTableSort = New clsDttblBoatTrip
                    ' Fill opens scConnection if it is closed and closes it again afterwards; an
                    ' already open connection is left open. Only the adapter and command are
                    ' disposed by the Using blocks; the filled result outlives them.
                    sdaAdaptor.Fill(GetDataTableSort)
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            ' Re-throwing this exception before the general Catch keeps a thread abort from being
            ' wrapped into an ApplicationException.
            Throw
        Catch Ex As Exception
            ' All table-returning methods report under the "clsDbtblBoatTrip.GetDataTable" prefix
            ' whichever overload ran. The original exception is kept as InnerException.
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the parameter filter above, except that string-valued parameters are matched with
    ''' LIKE. Rows come back in whatever order the server returns them.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
            For Each spParameter In aspParams
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Only the runtime type of Value decides the operator. @fldBoatTripMoonPhase =
                ' "Full%" produces a LIKE that matches any value starting with "Full", while an
                ' Integer value, or a value left as Nothing, falls to the equality branch.
                If TypeOf spParameter.Value Is String Then
                    ' Wildcards such as % and _ inside the string value take effect, so a value
                    ' without them matches like plain equality.
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataTableLike = New clsDttblBoatTrip
                    sdaAdaptor.Fill(GetDataTableLike)
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal stTransaction As SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
            For Each spParameter In aspParams
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf spParameter.Value Is String Then
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataTableLikeSort = New clsDttblBoatTrip
                    sdaAdaptor.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Selects by both key fields at once. The result holds zero rows when no trip has that sheet
    ''' and boat pair.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDttblBoatTrip
        Try
            Dim strSQL As String

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Integer argument, so both keys are
                ' sent as int parameters, whose names the fixed WHERE text expects.
                scExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                scExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataTable = New clsDttblBoatTrip
                    sdaAdaptor.Fill(GetDataTable)
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Same key filter as GetDataTable, with the caller's ORDER BY appended after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                        ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDttblBoatTrip
        Try
            Dim strSQL As String

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM " & _
                     "[tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID ORDER BY " & strOrderBy
            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                scExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataTableSort = New clsDttblBoatTrip
                    sdaAdaptor.Fill(GetDataTableSort)
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

#End Region

#Region "GetDataSet"

    ''' <summary>
    ''' Reads the entire table into a new clsDstblBoatTrip with no filter and no ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As clsDstblBoatTrip
        Try
            Dim strSQL As String

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataSet = New clsDstblBoatTrip
                    ' The source table name "tblBoatTrip" sets which table the adapter's default
                    ' mapping targets in the set. With no custom mappings, rows land in the set's
                    ' table named tblBoatTrip, created if the set lacks it.
                    sdaAdaptor.Fill(GetDataSet, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' All set-returning methods except GetRecord report under the
            ' "clsDbtblBoatTrip.GetDataSet" prefix.
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole-table read into a set, with strOrderBy appended directly after the table name since
    ''' there is no WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction) As clsDstblBoatTrip
        Try
            Dim strSQL As String

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] ORDER BY " & strOrderBy
            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataSetSort = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetDataSetSort, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same equality WHERE clause as GetDataTableSort's parameter loop, but without
    ''' sorting, and fills a clsDstblBoatTrip under the tblBoatTrip source name.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParameter In aspParams
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' For example, @fldBoatTripSheetID = 12 and @fldBoatTripBoatID = 4 give "WHERE
                ' [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] =
                ' @fldBoatTripBoatID".
                strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataSet = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetDataSet, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter from the parameters, then the caller's ORDER BY, filled into a set. With no
    ''' parameters this returns the same rows as GetDataSetSort(strOrderBy, ...).
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParameter In aspParams
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The ORDER BY goes after the WHERE clause because SQL Server requires that order.
            strSQL &= " ORDER BY " & strOrderBy

            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataSetSort = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetDataSetSort, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Set-returning counterpart of GetDataTableLike: strings use LIKE and other values use
    ''' equality, with no sort.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
            For Each spParameter In aspParams
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A numeric value passed as a String, such as "3", still takes the LIKE branch.
                ' SQL Server then converts for the comparison on that column.
                If TypeOf spParameter.Value Is String Then
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataSetLike = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetDataSetLike, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Set-returning counterpart of GetDataTableLikeSort, combining the LIKE filter with the
    ''' caller's ORDER BY text.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
            For Each spParameter In aspParams
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf spParameter.Value Is String Then
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataSetLikeSort = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetDataSetLikeSort, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Selects by the sheet and boat key pair into a set. The set's tblBoatTrip table is empty when
    ''' no row matches.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip
        Try
            Dim strSQL As String

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                scExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetDataSet = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetDataSet, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Issues the same key query as the key overload of GetDataSet. It differs only in the
    ''' "clsDbtblBoatTrip.GetRecord" prefix used when wrapping errors.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal stTransaction As SqlTransaction, _
                                      ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip
        Try
            Dim strSQL As String

            ' The SELECT text is split across two literals joined with &. The space after
            ' [SSMA_TimeStamp] keeps "FROM" separate.
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] " & _
                     "FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                scExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetRecord = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetRecord, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Despite returning a single-record name, this overload applies any equality filter from the
    ''' parameters. It can fill the set with several rows, or all rows when none are given.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSQL As String
            Dim spParameter As SqlParameter
            Dim strWhere As New List(Of String)

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each spParameter In aspParams
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' As in the other equality loops, a parameter named @fldBoatTripTemp filters
                ' [fldBoatTripTemp]. A name with no matching column fails at execution and is
                ' wrapped below.
                strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                scExecute.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlDataAdapter(scExecute)
                    GetRecord = New clsDstblBoatTrip
                    sdaAdaptor.Fill(GetRecord, "tblBoatTrip")
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' Failures in either GetRecord overload carry the GetRecord prefix, with the original
            ' error kept as InnerException.
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " & Ex.Message, Ex)
        End Try
    End Function

#End Region

#End Region

End Class
