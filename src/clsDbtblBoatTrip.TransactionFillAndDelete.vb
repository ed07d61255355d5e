' Reads and deletes rows of the tblBoatTrip table through ADO.NET, and has two read helpers: one
' returns a sheet's boat trips with boat names, the other a trip's lines. The code addresses a
' trip by the pair fldBoatTripSheetID and fldBoatTripBoatID. The keyed overloads bind both of
' these. The ParamArray overloads turn each SqlParameter name into a column filter joined with
' AND, which is why callers build their filters with the Param functions near the end. Fill
' variants load into a DataSet table named tblBoatTrip on the caller's connection, most of them
' inside the caller's transaction. Delete variants either open their own connection from
' g_strConnectionString or run on the caller's. Sort variants append ORDER BY text only after
' CheckOrderBy accepts it, and failures come back as ApplicationException with the original kept
' as the inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblBoatTrip

    ''' <summary>
    ''' Guards every sort variant, since the sort text is pasted into the SQL rather than bound as a
    ''' parameter. Null, empty or whitespace-only text throws ArgumentException at once, and so does
    ''' any text that g_strOrderByPattern does not match. Accepted text is returned unchanged, so
    ''' the caller's exact string ends up after ORDER BY.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New ArgumentException("Invalid sort expression: " + strOrderBy)
        End If
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Loads the single trip for one sheet and boat pair, sorted by strOrderBy. Unlike the other
    ''' Fill variants it takes no transaction, so it cannot run on a connection that has a pending
    ''' local transaction. ADO.NET rejects a command that lacks the transaction its connection
    ''' holds.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer)
        
    	Try
    		' Only the sort text is concatenated, and it passes through CheckOrderBy first. The
    		' two key values stay as parameters bound below.
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID ORDER BY " + CheckOrderBy(strOrderBy)
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				' If the connection is closed, SqlDataAdapter.Fill opens it and closes it
    				' again afterwards; an open connection stays open. Rows go into the DataSet
    				' table named tblBoatTrip, so repeated calls add to that same table rather
    				' than replacing it.
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		' A thread abort is rethrown untouched so it is not wrapped in the
    		' ApplicationException below.
    		Throw
    	Catch ex As Exception 
    		' Any other failure, including a rejected sort expression from CheckOrderBy, is
    		' wrapped with the original kept as InnerException so callers can still see the
    		' SqlException or ArgumentException.
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Loads every row of tblBoatTrip with no filter or sort, running the command inside the
    ''' caller's transaction.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        
    	Try
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
     		' The transaction must belong to scConnection. Passing it lets the read see the
     		' transaction's own uncommitted changes.
     		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Loads every row of tblBoatTrip inside the caller's transaction, ordered by the checked sort
    ''' text.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        
    	Try
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] ORDER BY " + CheckOrderBy(strOrderBy)
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Loads the rows that match all the given parameters exactly. Each parameter's name, without
    ''' its @, is used as a column name, so the Param functions below are the expected source of
    ''' these parameters.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter())
        
    	Try
    		Dim lstQuery As List(Of String) = New List(Of String)
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
    		Dim paramCurParam As SqlParameter
    		
    		' Builds one condition per parameter in the order passed; nothing here checks the name
    		' against the table's columns, so an unknown name fails only when SQL Server runs the
    		' query.
    		For Each paramCurParam In aspParams
    			' Names without a leading @ are refused because the same name becomes both the
    			' column and the placeholder in the SQL.
    			If paramCurParam.ParameterName.StartsWith("@") = False Then
    				Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurParam.ParameterName)
    			End If
    			' Trim strips @ from both ends of the name. For example, "@fldBoatTripTemp" yields
    			' "[fldBoatTripTemp] = @fldBoatTripTemp", and two parameters give "... WHERE [a] =
    			' @a AND [b] = @b".
    			lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] = " _
    				+ paramCurParam.ParameterName)
    		Next
    		' With no parameters the WHERE clause is left out, so an empty call loads the whole
    		' table.
    		If lstQuery.Count > 0 Then
    			strSQL += " WHERE " + Join(lstQuery.ToArray(), " AND ")
    		End If
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			' The values are bound here under the same names used in the WHERE text. A
    			' SqlParameter can belong to only one command's collection, so each call needs new
    			' parameter objects, such as those the Param functions return.
    			cmdToExecute.Parameters.AddRange(aspParams)
    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Same filtering as the ParamArray Fill above, with the result sorted by strOrderBy.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter())
        
    	Try
    		Dim lstQuery As List(Of String) = New List(Of String)
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
    		Dim paramCurParam As SqlParameter
    		
    		For Each paramCurParam In aspParams
    			If paramCurParam.ParameterName.StartsWith("@") = False Then
    				Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurParam.ParameterName)
    			End If
    			lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] = " _
    				+ paramCurParam.ParameterName)
    		Next
    		If lstQuery.Count > 0 Then
    			strSQL += " WHERE " + Join(lstQuery.ToArray(), " AND ")
    		End If
    		' ORDER BY must follow the WHERE clause, so it is appended only after the filter text
    		' is complete. A bad sort string throws here, before any SQL is sent.
    		strSQL += " ORDER BY " + CheckOrderBy(strOrderBy)
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			cmdToExecute.Parameters.AddRange(aspParams)
    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Like the ParamArray Fill, except that string-valued parameters are matched with LIKE. The
    ''' caller puts any % or _ wildcards into the value itself.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter())
        
    	Try
    		Dim lstQuery As List(Of String) = New List(Of String)
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
    		Dim paramCurParam As SqlParameter
    		
    		For Each paramCurParam In aspParams
    			If paramCurParam.ParameterName.StartsWith("@") = False Then
    				Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurParam.ParameterName)
    			End If
    			' The operator is chosen from the runtime type of Value. For example, a parameter
    			' "@fldBoatTripTemp" holding 12.5 gives "[fldBoatTripTemp] = @fldBoatTripTemp",
    			' while a string value would give "[col] LIKE @col".
    			If TypeOf paramCurParam.Value Is String Then
    				lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] LIKE " _
    					+ paramCurParam.ParameterName)
    			Else
    				' Non-string values are compared for equality, and this includes the
    				' DBNull.Value that the nullable Param functions set for Nothing.
    				lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] = " _
    					+ paramCurParam.ParameterName)
    			End If
    		Next
    		If lstQuery.Count > 0 Then
    			strSQL += " WHERE " + Join(lstQuery.ToArray(), " AND ")
    		End If
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			cmdToExecute.Parameters.AddRange(aspParams)
    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Pattern-matching filter as in FillLike, plus a checked ORDER BY after the WHERE clause.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter())
        
    	Try
    		Dim lstQuery As List(Of String) = New List(Of String)
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"
    		Dim paramCurParam As SqlParameter
    		
    		For Each paramCurParam In aspParams
    			If paramCurParam.ParameterName.StartsWith("@") = False Then
    				Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurParam.ParameterName)
    			End If
    			If TypeOf paramCurParam.Value Is String Then
    				lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] LIKE " _
    					+ paramCurParam.ParameterName)
    			Else
    				lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] = " _
    					+ paramCurParam.ParameterName)
    			End If
    		Next
    		If lstQuery.Count > 0 Then
    			strSQL += " WHERE " + Join(lstQuery.ToArray(), " AND ")
    		End If
    		' Appended after the LIKE and equality conditions so the SQL reads SELECT … WHERE …
    		' ORDER BY.
    		strSQL += " ORDER BY " + CheckOrderBy(strOrderBy)
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			cmdToExecute.Parameters.AddRange(aspParams)
    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Loads the trip for one sheet and boat pair inside the caller's transaction. A pair with no
    ''' row leaves the DataSet table without new rows rather than throwing.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer)
        
    	Try
    		Dim strSQL As String = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			' AddWithValue infers SqlDbType.Int from the Integer arguments, matching the types
    			' the Param functions use for these two key columns.
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

    			Using adpAdapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
    				adpAdapter.Fill(dsDataSet, "tblBoatTrip")
    			End Using
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Fill: Error retrieving data from table ""tblBoatTrip"": " + _
    		 	ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Deletes the trip for one sheet and boat pair on a connection of its own, built from
    ''' g_strConnectionString. It is therefore outside any caller transaction and commits on its
    ''' own.
    ''' </summary>
    Friend Shared Sub Delete(ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer)
        
    	Try
    		Dim strSQL As String = "DELETE FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
    		Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
    			' Opened explicitly because ExecuteNonQuery, unlike an adapter's Fill, requires an
    			' open connection.
    			scConnection.Open()
    			Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
    				cmdToExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
    				cmdToExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

    				' Removes zero or one matching rows; the affected-row count is not returned,
    				' so a missing pair is not reported.
    				cmdToExecute.ExecuteNonQuery()
    			End Using
    			' The Using block would also close and dispose the connection if ExecuteNonQuery
    			' threw, so this line only matters on the success path.
    			scConnection.Close()
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Delete: Error deleting data from table ""tblBoatTrip"": " + _
    			ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Deletes the rows matching all the given parameters on a connection of its own. The parameter
    ''' names map to columns exactly as in the ParamArray Fill.
    ''' </summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams As SqlParameter())
        
    	Try
    		Dim lstQuery As List(Of String) = New List(Of String)
    		Dim strSQL As String = "DELETE FROM [tblBoatTrip]"
    		Dim paramCurParam As SqlParameter
    		Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
    			scConnection.Open()
    			' The filter is built after the connection is opened. A name without @ therefore
    			' throws with the connection open, and the Using block closes it.
    			For Each paramCurParam In aspParams
    				If paramCurParam.ParameterName.StartsWith("@") = False Then
    					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurParam.ParameterName)
    				End If
    				lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] = " _
    					+ paramCurParam.ParameterName)
    			Next
    			' With no parameters there is no WHERE clause, so calling this with an empty list
    			' deletes every row in tblBoatTrip.
    			If lstQuery.Count > 0 Then
    				strSQL += " WHERE " + Join(lstQuery.ToArray(), " AND ")
    			End If
    			Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
    				cmdToExecute.Parameters.AddRange(aspParams)

    				cmdToExecute.ExecuteNonQuery()
    			End Using
    			scConnection.Close()
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Delete: Error deleting data from table ""tblBoatTrip"": " + _
    			ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Deletes one sheet and boat pair on the caller's connection, which must already be open
    ''' because ExecuteNonQuery does not open it. No transaction is attached, so the connection must
    ''' not have a pending local transaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer)
        
    	Try
    		Dim strSQL As String = "DELETE FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

    			cmdToExecute.ExecuteNonQuery()
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Delete: Error deleting data from table ""tblBoatTrip"": " + _
    			ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Parameter-filtered delete on the caller's open connection without a transaction; an empty
    ''' parameter list removes the whole table.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter())
        
    	Try
    		Dim lstQuery As List(Of String) = New List(Of String)
    		Dim strSQL As String = "DELETE FROM [tblBoatTrip]"
    		Dim paramCurParam As SqlParameter
    		
    		For Each paramCurParam In aspParams
    			If paramCurParam.ParameterName.StartsWith("@") = False Then
    				Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurParam.ParameterName)
    			End If
    			lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] = " _
    				+ paramCurParam.ParameterName)
    		Next
    		If lstQuery.Count > 0 Then
    			strSQL += " WHERE " + Join(lstQuery.ToArray(), " AND ")
    		End If
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
    			cmdToExecute.Parameters.AddRange(aspParams)

    			cmdToExecute.ExecuteNonQuery()
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Delete: Error deleting data from table ""tblBoatTrip"": " + _
    			ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Deletes one sheet and boat pair as part of the caller's transaction. The row only disappears
    ''' for good when the caller commits.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer)
        
    	Try
    		Dim strSQL As String = "DELETE FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
    			cmdToExecute.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

    			cmdToExecute.ExecuteNonQuery()
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Delete: Error deleting data from table ""tblBoatTrip"": " + _
    			ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Parameter-filtered delete inside the caller's transaction. An empty parameter list deletes
    ''' all rows, but a rollback still undoes that.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter())
        
    	Try
    		Dim lstQuery As List(Of String) = New List(Of String)
    		Dim strSQL As String = "DELETE FROM [tblBoatTrip]"
    		Dim paramCurParam As SqlParameter
    		
    		For Each paramCurParam In aspParams
    			If paramCurParam.ParameterName.StartsWith("@") = False Then
    				Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurParam.ParameterName)
    			End If
    			lstQuery.Add("[" + paramCurParam.ParameterName.Trim("@"c) + "] = " _
    				+ paramCurParam.ParameterName)
    		Next
    		If lstQuery.Count > 0 Then
    			strSQL += " WHERE " + Join(lstQuery.ToArray(), " AND ")
    		End If
    		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    			cmdToExecute.Parameters.AddRange(aspParams)

    			cmdToExecute.ExecuteNonQuery()
    		End Using
    	Catch ex As System.Threading.ThreadAbortException
    		Throw
    	Catch ex As Exception 
    		Throw New ApplicationException("clsDbtblBoatTrip.Delete: Error deleting data from table ""tblBoatTrip"": " + _
    			ex.Message, ex)
    	End Try
    End Sub

    ''' <summary>
    ''' Builds a filter parameter for the sheet key. Its name, after the @ is stripped, matches the
    ''' column the ParamArray methods filter on.
    ''' </summary>
    Friend Shared Function ParamfldBoatTripSheetID(ByVal intfldBoatTripSheetID As Integer) As SqlParameter
        Return New SqlParameter() With _
        { _
            .ParameterName = "@fldBoatTripSheetID", _
            .SqlDbType = SqlDbType.Int, _
            .Value = intfldBoatTripSheetID _
        }
    End Function

    Friend Shared Function ParamfldBoatTripBoatID(ByVal intfldBoatTripBoatID As Integer) As SqlParameter
        Return New SqlParameter() With _
        { _
            .ParameterName = "@fldBoatTripBoatID", _
            .SqlDbType = SqlDbType.Int, _
            .Value = intfldBoatTripBoatID _
        }
    End Function

    ''' <summary>
    ''' Nullable variant: the SqlDbType is fixed to Int up front, so the type stays set when the
    ''' value is NULL.
    ''' </summary>
    Friend Shared Function ParamfldBoatTripNoPots(ByVal intfldBoatTripNoPots As Integer?) As SqlParameter
        Dim parameter As SqlParameter = New SqlParameter()
        parameter.ParameterName = "@fldBoatTripNoPots"
        parameter.SqlDbType = SqlDbType.Int
        ' Nothing becomes DBNull.Value because ADO.NET sends DBNull as SQL NULL. In the Fill and
        ' Delete filters, that NULL is then compared with =.
        If intfldBoatTripNoPots Is Nothing Then
            parameter.Value = DBNull.Value
        Else
            parameter.Value = intfldBoatTripNoPots
        End If
        Return parameter
    End Function

    ''' <summary>
    ''' Single maps to SqlDbType.Real, the four-byte floating type, so no widening to float happens
    ''' on the way to the server.
    ''' </summary>
    Friend Shared Function ParamfldBoatTripMoonPhase(ByVal sngfldBoatTripMoonPhase As Single?) As SqlParameter
        Dim parameter As SqlParameter = New SqlParameter()
        parameter.ParameterName = "@fldBoatTripMoonPhase"
        parameter.SqlDbType = SqlDbType.Real
        If sngfldBoatTripMoonPhase Is Nothing Then
            parameter.Value = DBNull.Value
        Else
            parameter.Value = sngfldBoatTripMoonPhase
        End If
        Return parameter
    End Function

    Friend Shared Function ParamfldBoatTripTemp(ByVal sngfldBoatTripTemp As Single?) As SqlParameter
        Dim parameter As SqlParameter = New SqlParameter()
        parameter.ParameterName = "@fldBoatTripTemp"
        parameter.SqlDbType = SqlDbType.Real
        If sngfldBoatTripTemp Is Nothing Then
            parameter.Value = DBNull.Value
        Else
            parameter.Value = sngfldBoatTripTemp
        End If
        Return parameter
    End Function

    ''' <summary>
    ''' Wraps a row-version byte array. Unlike the nullable helpers, it does not turn Nothing into
    ''' DBNull.
    ''' </summary>
    Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp As Byte()) As SqlParameter
        Return New SqlParameter() With _
        { _
            .ParameterName = "@SSMA_TimeStamp", _
            .SqlDbType = SqlDbType.Timestamp, _
            .Value = abytSSMA_TimeStamp _
        }
    End Function

    ''' <summary>
    ''' Returns a new DataTable of the trips on one sheet, each joined to its boat so the rows carry
    ''' BoatName. It opens and closes its own connection from g_strConnectionString.
    ''' </summary>
    Friend Shared Function GetBoatTrips(ByVal lngSheetID As Long) As DataTable

        Try
            ' The INNER JOIN drops any trip whose fldBoatTripBoatID has no matching
            ' tblBoat.BoatID. There is no ORDER BY, so the row order is whatever SQL Server
            ' returns.
            Dim strSQL As String = "SELECT tblBoatTrip.fldBoatTripSheetID, tblBoatTrip.fldBoatTripBoatID, tblBoat.BoatName, tblBoatTrip.fldBoatTripNoPots, 
                        tblBoatTrip.fldBoatTripMoonPhase, tblBoatTrip.fldBoatTripTemp
                        FROM tblBoatTrip
						INNER JOIN tblBoat ON tblBoat.BoatID = tblBoatTrip.fldBoatTripBoatID
                        WHERE (((tblBoatTrip.fldBoatTripSheetID)=@SheetID));"


            Using Conn As New SqlConnection(g_strConnectionString)
                Conn.Open()
                Using Cmd As New SqlCommand(strSQL, Conn)
                    ' The Long argument makes the parameter type bigint, which SQL Server compares
                    ' with the key column without losing values.
                    Cmd.Parameters.Add(New SqlParameter("@SheetID", lngSheetID))
                    Using da As New SqlDataAdapter(Cmd)
                        ' The result is assigned through the function's own name and is returned
                        ' when the function ends; if Fill throws, the catch below rethrows
                        ' instead.
                        GetBoatTrips = New DataTable
                        da.Fill(GetBoatTrips)
                    End Using
                End Using
                Conn.Close()
            End Using

        Catch ex As Exception
            ' Unlike the Fill and Delete methods, this catch has no separate thread-abort clause,
            ' so every exception, including a failed Open, is wrapped here.
            Throw New ApplicationException("clsDbtblBoatTrip.GetBoatTrips: Error retrieving data from table ""tblBoatTrip"": " + _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a new DataTable of the tblBoatTripLine rows for one sheet and boat pair. It reads
    ''' the line table directly, with no join, on a connection of its own.
    ''' </summary>
    Friend Shared Function GetSheetBoatTripLine(ByVal lngSheetID As Long, ByVal lngBoatID As Long) As DataTable

        Try
            ' No ORDER BY is given, so callers that need the lines in order must sort the returned
            ' table, for example on fldBoatTripLineNo.
            Dim strSQL As String = "SELECT tblBoatTripLine.fldBoatTripSheetID, tblBoatTripLine.fldBoatTripBoatID, 
                        tblBoatTripLine.fldBoatTripLineNo, tblBoatTripLine.fldBoatTripLinePots, 
                        tblBoatTripLine.fldBoatTripLineLAT, tblBoatTripLine.fldBoatTripLineLON, 
                        tblBoatTripLine.fldBoatTripLineDepth, tblBoatTripLine.fldBoatTripLineBaskets
                        FROM tblBoatTripLine
                        WHERE (((tblBoatTripLine.fldBoatTripSheetID)=@SheetID) AND ((tblBoatTripLine.fldBoatTripBoatID)=@BoatID));"


            Using Conn As New SqlConnection(g_strConnectionString)
                Conn.Open()
                Using Cmd As New SqlCommand(strSQL, Conn)
                    Cmd.Parameters.Add(New SqlParameter("@SheetID", lngSheetID))
                    ' Both keys are bound as bigint from Long arguments; a pair with no lines
                    ' yields an empty table, not an error.
                    Cmd.Parameters.Add(New SqlParameter("@BoatID", lngBoatID))
                    Using da As New SqlDataAdapter(Cmd)
                        GetSheetBoatTripLine = New DataTable
                        da.Fill(GetSheetBoatTripLine)
                    End Using
                End Using
                Conn.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetBoatTrips: Error retrieving data from table ""tblBoatTrip"": " + _
                ex.Message, ex)
        End Try

    End Function

End Class
