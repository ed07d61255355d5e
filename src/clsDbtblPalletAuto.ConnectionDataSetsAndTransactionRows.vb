' Reads rows of the five columns of tblPalletAuto into typed data tables, data sets or single
' rows, with optional filtering and sorting. Every method builds the same SELECT text and, when
' SqlParameters are passed, adds a WHERE clause. In that clause, each parameter name with its "@"
' removed serves as the column name, and the parameter itself supplies the value. The sorting
' overloads check the ORDER BY text against the shared pattern g_strOrderByPattern before
' appending it. Results come from a SqlDataAdapter run on the caller's connection and, in the row
' and table overloads that take one, the caller's transaction. Every exception except a thread
' abort is rethrown as an ApplicationException that wraps the original.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Partial Friend NotInheritable Class clsDbtblPalletAuto


#Region "Data Retrieval Functions"

	''' <summary> Retrieves records from the table tblPalletAuto using a LIKE operator when called for, sorted, returns clsDttblPalletAuto object </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDttblPalletAuto
		' dtResult is assigned only inside the Using block, but every failure path below throws,
		' so the Return is reached only after Fill has run.
		Dim dtResult As clsDttblPalletAuto
		Try
			Dim strSql As String
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			strSql =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				' The parameter name serves twice, as the placeholder in the SQL text and,
				' stripped of "@", as the column name, so a name without "@" is rejected before
				' any SQL is built.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' Only the runtime type of Value decides the operator. A String such as "Oak%"
				' gives LIKE, while an Integer 5 or a DBNull gives "=". The caller must put any
				' wildcards in the value, and a string without them matches exactly under LIKE.
				If TypeOf spParam.Value Is String Then ' Do a LIKE search on strings
					' Trim removes "@" from both ends of the name, so "@fldPalletAutoSpeciesID"
					' becomes the filter "[fldPalletAutoSpeciesID] LIKE @fldPalletAutoSpeciesID".
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] LIKE " & spParam.ParameterName)
				Else ' Look for exact match otherwise
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] = " & spParam.ParameterName)
				End If
			Next
			' With no parameters the list stays empty, no WHERE clause is added, and the whole
			' table is returned.
			If lstFilters.Count > 0 Then
				' Filters are all joined by AND. Two parameters give " WHERE [fldPalletAutoQTY] =
				' @fldPalletAutoQTY AND [fldPalletAutoSpeciesID] LIKE @fldPalletAutoSpeciesID".
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If
			' A Nothing sort expression is turned into "" before matching, so it passes only if
			' the pattern accepts an empty string. This check runs after the WHERE loop, so a bad
			' parameter name is reported before a bad sort expression.
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
				' This ArgumentException is caught by the general Catch below, so callers receive
				' an ApplicationException with this exception as its InnerException.
				Throw New System.ArgumentException("Invalid sort expression.")
			End If
			' A Nothing, empty or whitespace-only expression that passed the pattern adds no ORDER
			' BY, and rows come back in whatever order the server returns.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then
				' The sort text is appended to the SQL as is, so it must have matched the pattern
				' above first.
				strSql &= " ORDER BY " & strOrderBy
			End If

			' The SQL text refers to each parameter by the same name the caller gave it, so the
			' names in the WHERE clause and in the collection line up one to one.
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				' The caller's own SqlParameter objects are attached to this command, not copies
				' of them.
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dtResult = New clsDttblPalletAuto
					' Fill opens the connection if it is closed and closes it again afterwards. If
					' the caller already opened it, the connection is left open.
					daTemp.Fill(dtResult)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			' A thread abort is rethrown unchanged so that it is not hidden inside an
			' ApplicationException.
			Throw
		Catch Ex As System.Exception
			' Any other failure is wrapped. This covers SQL errors, a bad parameter name and a
			' rejected sort expression, and the original is kept as InnerException.
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dtResult
	End Function

	''' <summary> Retrieves all records from the table tblPalletAuto, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDstblPalletAuto
		' No filter and no sort: the data set receives every row of the table.
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					' Rows are loaded into the data set's table named "tblPalletAuto", so the
					' typed data set's table must carry that name for the typed accessors to see
					' them.
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves all records from the table tblPalletAuto, sorted, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDstblPalletAuto
		Dim dsResult As clsDstblPalletAuto
		Try
			' In this overload the sort check comes first, because there is no WHERE clause to
			' build.
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
				Throw New System.ArgumentException("Invalid sort expression.")
			End If
			' The FROM clause ends with a space, so the ORDER BY joins cleanly when present. When
			' there is no sort the SQL just ends with a harmless trailing space.
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto] " &
				If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)
			' No transaction is passed, so this command cannot run on a connection that has a
			' pending local transaction.
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves records from the table tblPalletAuto, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblPalletAuto
		' Unlike the LIKE variants, this overload compares every parameter with "=", including
		' string values.
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			strSql =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				' The same "@" rule as the other overloads applies, because the name is reused
				' both as the column name and as the placeholder.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' Example: "@fldPalletAutoCompleted" with value True gives
				' "[fldPalletAutoCompleted] = @fldPalletAutoCompleted".
				lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
				"] = " & spParam.ParameterName)
			Next
			If lstFilters.Count > 0 Then
				' Several parameters narrow the result together, and no OR combinations can be
				' expressed.
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If

			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				' A parameter that is not filtered on can't be passed, because every attached
				' parameter also produces a filter.
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves records from the table tblPalletAuto, sorted, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblPalletAuto
		' Filters use exact matches only, and the sort is applied after the WHERE clause.
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			strSql =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
				"] = " & spParam.ParameterName)
			Next
			If lstFilters.Count > 0 Then
				' The WHERE clause must come before ORDER BY in the SQL, which is why the sort
				' text is appended last.
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If
			' As in the other sorting overloads, the parameter names are checked in the loop above
			' before the sort expression is checked here.
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
				Throw New System.ArgumentException("Invalid sort expression.")
			End If
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then
				strSql &= " ORDER BY " & strOrderBy
			End If

			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves records from the table tblPalletAuto using a LIKE operator when called for, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblPalletAuto
		' Same filter rules as GetDataTableLikeSort, but without sorting, and the result is a data
		' set.
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			strSql =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' A String value gives LIKE, so "%" and "_" in the value act as wildcards. Any
				' other value type gives an exact match.
				If TypeOf spParam.Value Is String Then ' Do a LIKE search on strings
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] LIKE " & spParam.ParameterName)
				Else ' Look for exact match otherwise
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] = " & spParam.ParameterName)
				End If
			Next
			If lstFilters.Count > 0 Then
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If

			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				' Attaching the parameters is what supplies the values behind the LIKE and "="
				' placeholders. Without them the server would report undeclared variables.
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves records from the table tblPalletAuto using a LIKE operator when called for, sorted, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblPalletAuto
		' Combines the LIKE-or-equal filter of GetDataSetLike with the validated sort of
		' GetDataSetSort.
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			strSql =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' Example: "@fldPalletAutoMinSize" with a Decimal value gives "=", while
				' "@fldPalletAutoSpeciesID" with the String "1%" gives LIKE.
				If TypeOf spParam.Value Is String Then ' Do a LIKE search on strings
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] LIKE " & spParam.ParameterName)
				Else ' Look for exact match otherwise
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] = " & spParam.ParameterName)
				End If
			Next
			If lstFilters.Count > 0 Then
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If
			' A sort expression rejected here aborts the query before anything is sent to the
			' server.
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
				Throw New System.ArgumentException("Invalid sort expression.")
			End If
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then
				strSql &= " ORDER BY " & strOrderBy
			End If

			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves the record from the table tblPalletAuto, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection) As clsDstblPalletAuto
		' Despite its name, this overload has no filter, so the data set gets every row in the
		' table, not one record.
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					' If the table holds no rows, the data set still comes back non-Nothing, with
					' an empty "tblPalletAuto" table.
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves a record from the table tblPalletAuto, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblPalletAuto
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			strSql =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				' Filter rules match GetDataSet with parameters: every parameter is an exact
				' match.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' Nothing limits the result to one row. Filters that match several rows put all of
				' them in the data set.
				lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
				"] = " & spParam.ParameterName)
			Next
			If lstFilters.Count > 0 Then
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If

			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves a record from the table tblPalletAuto using a LIKE operator when called for, returns clsDstblPalletAuto object </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblPalletAuto
		Dim dsResult As clsDstblPalletAuto
		Try
			Dim strSql As String
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			strSql =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' String parameters use LIKE here too, so a pattern value can match several rows.
				If TypeOf spParam.Value Is String Then ' Do a LIKE search on strings
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] LIKE " & spParam.ParameterName)
				Else ' Look for exact match otherwise
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] = " & spParam.ParameterName)
				End If
			Next
			If lstFilters.Count > 0 Then
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If

			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection)
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dsResult = New clsDstblPalletAuto
					' Every matching row is loaded. Callers wanting a single record must pick one
					' from the data set's table.
					daTemp.Fill(dsResult, "tblPalletAuto")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dsResult
	End Function

	''' <summary> Retrieves a record from the table tblPalletAuto, returns clsDrtblPalletAuto object </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDrtblPalletAuto
		' Starting at Nothing means an empty table yields Nothing rather than an exception, so
		' callers must test for it.
		Dim drResult As clsDrtblPalletAuto = Nothing
		Try
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' The transaction is handed to the command. A connection with a pending local
			' transaction requires it, and Nothing is accepted only when no transaction is open.
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					' The rows are loaded into a temporary typed table only to take the first row
					' from it.
					Using dtTemp As New clsDttblPalletAuto
						daTemp.Fill(dtTemp)
						' Only the first row is kept. The query has no ORDER BY, so when several
						' rows exist, which one comes first is up to the server.
						If dtTemp.Rows.Count > 0 Then
							' There should only be one record in the data table
							drResult = CType(dtTemp.Rows(0), clsDrtblPalletAuto)
						End If
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return drResult
	End Function

	''' <summary> Retrieves a record from the table tblPalletAuto, returns clsDrtblPalletAuto object </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrtblPalletAuto
		' Returns the first row that matches all the parameters exactly, or Nothing if none do.
		Dim drResult As clsDrtblPalletAuto = Nothing
		Try
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				' This check happens before the command exists, so a misnamed parameter never
				' reaches the server.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' Exact matches only: a String value here is compared with "=", not LIKE.
				lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
				"] = " & spParam.ParameterName)
			Next
			If lstFilters.Count > 0 Then
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If

			' Parameters and the transaction are attached to the same command, so the filtered
			' read sees the transaction's uncommitted changes.
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					Using dtTemp As New clsDttblPalletAuto
						daTemp.Fill(dtTemp)
						' No match leaves drResult as Nothing, which is returned without error.
						If dtTemp.Rows.Count > 0 Then
							' There should only be one record in the data table
							drResult = CType(dtTemp.Rows(0), clsDrtblPalletAuto)
						End If
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return drResult
	End Function

	''' <summary> Retrieves records from the table tblPalletAuto using a LIKE operator when called for, returns clsDrtblPalletAuto object </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrtblPalletAuto
		' Same as the filtered GetDataRow, except that String parameter values use LIKE.
		Dim drResult As clsDrtblPalletAuto = Nothing
		Try
			Dim spParam As SqlClient.SqlParameter
			Dim lstFilters As New List(Of String)
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Build the WHERE clause and add any parameters needed
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
					spParam.ParameterName)
				End If
				' A LIKE pattern can match many rows, but only the first is returned below.
				If TypeOf spParam.Value Is String Then ' Do a LIKE search on strings
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] LIKE " & spParam.ParameterName)
				Else ' Look for exact match otherwise
					lstFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
					"] = " & spParam.ParameterName)
				End If
			Next
			If lstFilters.Count > 0 Then
				strSql &= " WHERE " & Join(lstFilters.ToArray, " AND ")
			End If

			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
				cmdTemp.Parameters.AddRange(aspParams)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					Using dtTemp As New clsDttblPalletAuto
						daTemp.Fill(dtTemp)
						' Rows after the first are dropped, and their order is not fixed because
						' the query has no ORDER BY.
						If dtTemp.Rows.Count > 0 Then
							' There should only be one record in the data table
							drResult = CType(dtTemp.Rows(0), clsDrtblPalletAuto)
						End If
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return drResult
	End Function

	''' <summary> Retrieves all records from the table tblPalletAuto, returns clsDttblPalletAuto object </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblPalletAuto
		' Reads the whole table inside the caller's transaction, with no filter.
		Dim dtResult As clsDttblPalletAuto
		Try
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto]"
			' Passing the transaction lets this read run on a connection that a caller has already
			' opened a transaction on.
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dtResult = New clsDttblPalletAuto
					daTemp.Fill(dtResult)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		Return dtResult
	End Function

	''' <summary> Retrieves all records from the table tblPalletAuto, returns clsDttblPalletAuto object </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblPalletAuto
		Dim dtResult As clsDttblPalletAuto
		Try
			' Invalid sort text is caught here, and because it is wrapped below it reaches the
			' caller as an ApplicationException.
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then
				Throw New System.ArgumentException("Invalid sort expression.")
			End If
			' An ORDER BY is added only for a non-blank expression that passed the pattern, and
			' the rest matches GetDataTable.
			Dim strSql As String =
				"SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], " &
				"[fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " &
				"FROM [tblPalletAuto] " &
				If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)
			' The command runs on the caller's connection and transaction. Fill leaves a
			' connection open if the caller opened it.
			Using cmdTemp As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
				Using daTemp As New SqlClient.SqlDataAdapter(cmdTemp)
					dtResult = New clsDttblPalletAuto
					daTemp.Fill(dtResult)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As System.Exception
			Throw New System.ApplicationException( _
			 "clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & _
			 Ex.Message, Ex)
		End Try
		' The table returned is new on every call, and its rows are ordered only when a sort
		' expression was given.
		Return dtResult
	End Function
#End Region

End Class
