Partial Friend NotInheritable Class clsDbtblBoatSplits

#Region " Public Methods "

	' Return a populated data row object.
	Friend Shared Function GetDataRow() As clsDbtblBoatSplits.clsDrtblBoatSplits
		' With no filter and no ORDER BY, SQL Server decides which row comes first. Every row is
		' still read into the table before the first one is kept.
		Dim rowData As clsDbtblBoatSplits.clsDrtblBoatSplits = Nothing
		Try
			' Declare the SQL Select query that returns a single row.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						Using dtSelect As New clsDbtblBoatSplits.clsDttblBoatSplits
							' Fill the data table.
							daSelect.Fill(dtSelect)
							' Store the only row.
							If dtSelect.Rows.Count > 0 Then rowData = dtSelect.Rows(0)
						End Using
					End Using
				End Using
				' This is reached only on success. If Open or Fill throws, End Using still closes
				' the connection.
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			' Rethrown unchanged so a thread abort is not wrapped in the ApplicationException
			' below.
			Throw
		Catch ex As Exception
			' Every other failure reaches callers as ApplicationException, with the database error
			' kept as InnerException.
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		' Nothing when the table returned no rows.
		Return rowData
	End Function

	' Return a populated data row object.
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDrtblBoatSplits
		' Each parameter filters the column whose name is the parameter name without "@", and all
		' filters are joined with AND. For example, "@fldBoatID" adds "[fldBoatID] = @fldBoatID".
		' With no parameters there is no WHERE clause, and the first row of the whole table is
		' returned.
		Dim rowData As clsDbtblBoatSplits.clsDrtblBoatSplits = Nothing
		Try
			' Declare the SQL Where clause.
			Dim listWhere As New List(Of String)
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Check for any specified query parameters.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' Check for valid parameter name.
				If Not spParam.ParameterName.StartsWith("@") Then
					' The name serves as the T-SQL variable and also, once stripped, as the column
					' name, so a name without "@" cannot be both. This exception is thrown inside
					' the Try, so it reaches callers wrapped in ApplicationException.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Add criteria.
				listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next spParam
			' Check for any WHERE criteria to add to the query.
			If listWhere.Count > 0 Then
				' Apply the WHERE criteria.
				strSelectSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					' The caller's own SqlParameter objects are added here. A SqlParameter can
					' belong to only one command's collection, so each call needs new parameter
					' objects.
					cmSelect.Parameters.AddRange(aspParams)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						Using dtSelect As New clsDbtblBoatSplits.clsDttblBoatSplits
							' Fill the data table.
							daSelect.Fill(dtSelect)
							' Store the only row.
							If dtSelect.Rows.Count > 0 Then rowData = dtSelect.Rows(0)
						End Using
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return rowData
	End Function

	''' <summary>
	''' Like GetDataRow with parameters, but string values are matched with LIKE. Returns the first
	''' matching row only, or Nothing.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDrtblBoatSplits
		Dim rowData As clsDbtblBoatSplits.clsDrtblBoatSplits = Nothing
		Try
			' Declare the SQL Where clause.
			Dim listWhere As New List(Of String)
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Check for any specified query parameters.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' Check for valid parameter name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Only String values use LIKE, and the caller supplies any wildcards. For example,
				' "@fldGraderBin" = "A%" matches every bin starting with A. Guid, number and
				' DBNull values use "=". A DBNull value therefore matches no rows, because NULL is
				' never equal to anything.
				If TypeOf spParam.Value Is String Then
					' Add criteria.
					listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					' Add criteria.
					listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next spParam
			' Check for any WHERE criteria to add to the query.
			If listWhere.Count > 0 Then
				' Apply the WHERE criteria.
				strSelectSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddRange(aspParams)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						Using dtSelect As New clsDbtblBoatSplits.clsDttblBoatSplits
							' Fill the data table.
							daSelect.Fill(dtSelect)
							' Store the only row.
							If dtSelect.Rows.Count > 0 Then rowData = dtSelect.Rows(0)
						End Using
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return rowData
	End Function

	' Return a populated data row object.
	Friend Shared Function GetDataRow( _
	 ByVal guidfldBoatSplitID As Guid) As clsDbtblBoatSplits.clsDrtblBoatSplits
		' Looks up one split by its ID. Returns Nothing if the ID is not found.
		Dim rowData As clsDbtblBoatSplits.clsDrtblBoatSplits = Nothing
		Try
			' Declare the SQL Select query that returns a single row.
			Dim strSQLCmd As String _
			 = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSQLCmd, cnSelect)
					' A Guid value is sent as uniqueidentifier.
					cmSelect.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						Using dtSelect As New clsDbtblBoatSplits.clsDttblBoatSplits
							' Fill the data table.
							daSelect.Fill(dtSelect)
							' Store the only row.
							If dtSelect.Rows.Count > 0 Then rowData = dtSelect.Rows(0)
						End Using
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return rowData
	End Function

	' Return a populated data table object.
	Friend Shared Function GetDataTable() As clsDbtblBoatSplits.clsDttblBoatSplits
		' Returns every row. An empty table, not Nothing, means the table holds no rows.
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function

	' Return a populated data table object.
	Friend Shared Function GetDataTableSort( _
	  ByVal strOrderBy As String) As clsDbtblBoatSplits.clsDttblBoatSplits
		' An order string that fails IsSafeOrderBy raises ArgumentException before any connection
		' is opened. Because it is thrown inside the Try, callers receive it as the InnerException
		' of an ApplicationException.
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Only column names and sort directions are allowed in the ORDER BY clause.
			If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid ORDER BY clause.", "strOrderBy")
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT " & _
						"[fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] ORDER BY " & strOrderBy
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function

	' Return a populated data table object.
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits
		' Same equality filtering as GetDataRow with parameters, but all matching rows are kept.
		' With no parameters, every row is returned.
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Declare the SQL Where clause.
			Dim listWhere As New List(Of String)
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Check for any specified query parameters.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' Check for valid parameter name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Add criteria.
				listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next spParam
			' Check for any WHERE criteria to add to the query.
			If listWhere.Count > 0 Then
				' Apply the WHERE criteria.
				strSelectSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddRange(aspParams)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function

	' Return a populated data table object.
	Friend Shared Function GetDataTableSort( _
	  ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits
		' WHERE must be appended before ORDER BY for the SQL to be valid. The order string is
		' checked after the filters are built, but before the connection opens.
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Declare the SQL Where clause.
			Dim listWhere As New List(Of String)
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Check for any specified query parameters.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' Check for valid parameter name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Add criteria.
				listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next spParam
			' Check for any WHERE criteria to add to the query.
			If listWhere.Count > 0 Then
				' Apply the WHERE criteria.
				strSelectSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If
			' Only column names and sort directions are allowed in the ORDER BY clause.
			If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid ORDER BY clause.", "strOrderBy")
			' Apply the ORDER BY to the query.
			strSelectSQL &= " ORDER BY " & strOrderBy
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddRange(aspParams)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function


	''' <summary>
	''' Same filtering as GetDataRowLike, but all matching rows are kept.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Declare the SQL Where clause.
			Dim listWhere As New List(Of String)
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Check for any specified query parameters.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' Check for valid parameter name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Strings use LIKE with caller-supplied wildcards. All other values, including
				' DBNull, use "=", so a DBNull filter matches no rows.
				If TypeOf spParam.Value Is String Then
					' Add criteria.
					listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					' Add criteria.
					listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next spParam
			' Check for any WHERE criteria to add to the query.
			If listWhere.Count > 0 Then
				' Apply the WHERE criteria.
				strSelectSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddRange(aspParams)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function

	Friend Shared Function GetDataTableLikeSort( _
	  ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Declare the SQL Where clause.
			Dim listWhere As New List(Of String)
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Check for any specified query parameters.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' Check for valid parameter name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is String Then
					' Add criteria.
					listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					' Add criteria.
					listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next spParam
			' Check for any WHERE criteria to add to the query.
			If listWhere.Count > 0 Then
				' Apply the WHERE criteria.
				strSelectSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If
			' Only column names and sort directions are allowed in the ORDER BY clause.
			If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid ORDER BY clause.", "strOrderBy")
			' Apply the ORDER BY to the query.
			strSelectSQL &= " ORDER BY " & strOrderBy
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddRange(aspParams)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function


	' Return a populated data table object.
	Friend Shared Function GetDataTable( _
	 ByVal guidfldBoatSplitID As Guid) As clsDbtblBoatSplits.clsDttblBoatSplits
		' Returns the rows for one split ID as a table. An unknown ID gives an empty table.
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT " & _
						"[fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function

	' Return a populated data table object.
	Friend Shared Function GetDataTableSort( _
	 ByVal strOrderBy As String, _
	 ByVal guidfldBoatSplitID As Guid) As clsDbtblBoatSplits.clsDttblBoatSplits
		' The order string is checked before the SQL is built. It sorts only the rows that share
		' this split ID.
		Dim tblData As clsDbtblBoatSplits.clsDttblBoatSplits
		Try
			' Only column names and sort directions are allowed in the ORDER BY clause.
			If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid ORDER BY clause.", "strOrderBy")
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT " & _
						"[fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID ORDER BY " & strOrderBy
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						tblData = New clsDbtblBoatSplits.clsDttblBoatSplits
						' Fill the data table.
						daSelect.Fill(tblData)
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return tblData
	End Function

	' Return a populated data set object.
	Friend Shared Function GetDataSet() As clsDstblBoatSplits
		' The results go into the data set's table named "tblBoatSplits". DataAdapter.Fill matches
		' on that name, so a different name would put the rows in a separate, untyped table.
		Dim dsData As clsDstblBoatSplits
		Try
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						dsData = New clsDstblBoatSplits
						' Fill the data set.
						daSelect.Fill(dsData, "tblBoatSplits")
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return dsData
	End Function

	' Return a populated data set object.
	Friend Shared Function GetDataSetSort( _
	  ByVal strOrderBy As String) As clsDstblBoatSplits
		' Same as GetDataSet, with the order string checked before the query runs. A rejected
		' string surfaces as an ApplicationException wrapping an ArgumentException.
		Dim dsData As clsDstblBoatSplits
		Try
			' Only column names and sort directions are allowed in the ORDER BY clause.
			If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid ORDER BY clause.", "strOrderBy")
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT " & _
						"[fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] ORDER BY " & strOrderBy
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						dsData = New clsDstblBoatSplits
						' Fill the data set.
						daSelect.Fill(dsData, "tblBoatSplits")
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return dsData
	End Function

	' Return a populated data set object.
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits
		' Same equality filters as GetDataTable with parameters, loaded into the "tblBoatSplits"
		' table of a new data set.
		Dim dsData As clsDstblBoatSplits
		Try
			' Declare the SQL Where clause.
			Dim listWhere As New List(Of String)
			' Declare the SQL Select query that returns multiple rows.
			Dim strSelectSQL As String = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
			' Check for any specified query parameters.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' Check for valid parameter name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Add criteria.
				listWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next spParam
			' Check for any WHERE criteria to add to the query.
			If listWhere.Count > 0 Then
				' Apply the WHERE criteria.
				strSelectSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If
			' Initialize the SQL database objects.
			Using cnSelect As New SqlClient.SqlConnection(g_strConnectionString)
				cnSelect.Open()	' Open the database connection.
				Using cmSelect As New SqlClient.SqlCommand(strSelectSQL, cnSelect)
					cmSelect.Parameters.AddRange(aspParams)
					Using daSelect As New SqlClient.SqlDataAdapter(cmSelect)
						dsData = New clsDstblBoatSplits
						' Fill the data set.
						daSelect.Fill(dsData, "tblBoatSplits")
					End Using
				End Using
				cnSelect.Close() ' Close the database connection.
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
		End Try
		Return dsData
	End Function

#End Region	' Public Methods

	' Check that an ORDER BY clause holds only column names, commas and sort directions.
	Private Shared Function IsSafeOrderBy(ByVal strOrderBy As String) As Boolean
		' A missing order string is rejected rather than producing "ORDER BY " with nothing after
		' it.
		If String.IsNullOrWhiteSpace(strOrderBy) Then Return False
		' Allows only a comma-separated list of column names, each optionally bracketed or dotted
		' and optionally followed by ASC or DESC. "[fldWeight] DESC, fldCount" passes. A string
		' containing a quote, semicolon, dash or parenthesis fails, and so does an empty or blank
		' string. Column names are not checked against the table, so an unknown name passes here
		' and fails in SQL Server.
		Return System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern)
	End Function

End Class
