Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblEmployees

	''' <summary>
	''' Table data gateway. This class is the equivelant of a record set. It encapsulates access to the database.
	''' </summary>
#Region " Load Functions "

	''' <summary>
	''' Reads a single record from the tblEmployees table
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="intEmployeeID">Integer, Parameter</param>
	''' <returns>A clsDrtblEmployees object or Nothing</returns>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intEmployeeID As Integer) As clsDrtblEmployees
	
		' Stays Nothing unless a row is found. Nothing is the "not found" result, and callers must
		' test for it.
		Dim drReturn As clsDrtblEmployees = Nothing
	
		Try
	
			' The ID travels as a parameter, which AddWithValue types as Int from the Integer
			' argument. It is never part of the SQL text.
			Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					Using dtTable As New clsDttblEmployees
						' Fill opens the connection if it is closed and closes it again
						' afterwards. A connection that is already open is left open.
						daTable.Fill(dtTable)
	
						' Only the first row is kept. Without ORDER BY, which row comes first is
						' not defined if several rows share the ID.
						If (dtTable.Rows.Count > 0) Then
							drReturn = dtTable.Rows(0)
						End If
					End Using
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return drReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblEmployees
	
		' Assigned only inside the Try. Every failure path throws, so the Return below never sees
		' an unset value.
		Dim dtReturn As clsDttblEmployees
	
		' ThreadAbortException is rethrown as is, so an abort is not turned into an
		' ApplicationException. Every other failure is wrapped with the method name, and the
		' original is kept as InnerException.
		Try
	
			' Every method here selects the same 18 columns. Fill matches them to the typed
			' table's columns by name, so a column missing from the typed table is added to it as
			' an extra, untyped column.
			Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]" 
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					' A new table is built on each call and is not disposed here; the caller owns
					' it.
					daTable.Fill(dtReturn)
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function
	
	''' <summary>
	''' Reads all records from the tblEmployees table. Allows the user to specify the field to sort by.
	''' </summary>
	''' <param name="strOrderBy">Field Name to sort by</param>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblEmployees
	
		Dim dtReturn As clsDttblEmployees
	
		' A rejected sort expression is thrown inside this Try. It therefore reaches the caller
		' wrapped a second time, in the ApplicationException built by the Catch below.
		Try
	
			' Only allow field names, brackets, commas and sort directions in the sort expression.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
	
			' strOrderBy is pasted straight into the SQL text, so it is only used after the
			' pattern check above. That pattern lets through word characters, square brackets,
			' whitespace, commas and dots, e.g. "[LastName] DESC, FirstName". A semicolon, quote,
			' parenthesis or hyphen makes it throw. An empty or Nothing value passes the check and
			' sorts by [EmployeeID].
			Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					daTable.Fill(dtReturn)
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that match the parameters specified.
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDttblEmployees
	
		' Follows the same rules as GetDataRow for failures: the result is assigned only in the
		' Try, and every error path throws.
		Dim dtReturn As clsDttblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			' The base query has no WHERE; one is appended only when at least one parameter is
			' supplied.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				' The same name serves both as the column and as the placeholder, which is why a
				' name without the leading '@' is refused here. An empty name fails this check
				' too.
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				' Trim removes every '@' from both ends, so "@LastName" yields the clause
				' "[LastName] = @LastName". The text after '@' must name a tblEmployees column
				' exactly, or the server rejects the unknown column.
				lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				' Clauses are joined with AND, so a row must satisfy every parameter. With no
				' parameters no WHERE is added and every employee is returned.
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					' AddRange above puts the caller's own SqlParameter objects into this command
					' rather than copies. A SqlParameter can sit in only one parameter collection
					' at a time.
					daTable.Fill(dtReturn)
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that match the parameters specified. Allows the user to specify the field to sort by.
	''' </summary>
	''' <param name="strOrderBy">Field Name to sort by</param>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDttblEmployees
	
		Dim dtReturn As clsDttblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				' Same clause shape as in GetDataTable: "@FirstName" becomes "[FirstName] =
				' @FirstName".
				lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				' The WHERE clause must be in place before ORDER BY is appended below, since SQL
				' requires that order. As a result, a bad parameter name is reported before a bad
				' sort expression is even checked.
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Only allow field names, brackets, commas and sort directions in the sort expression.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
	
			' Add the ORDER BY clause to sort the data.
			strSQL = strSQL + " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					daTable.Fill(dtReturn)
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that fuzzy match the parameters specified.
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDttblEmployees
	
		' Identical to the GetDataTable overload with parameters, except that String values are
		' compared with LIKE.
		Dim dtReturn As clsDttblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				' Only String values get LIKE, so any wildcards must be in the value itself. For
				' example "Sm%" matches "Smith", while "Smith" with no wildcard matches only that
				' text. Every other value, including Nothing and DBNull, is compared with '='.
				If TypeOf (pspParam.Value) Is String Then
					' The value is not escaped, so a '%', '_' or '[' the caller passes acts as a
					' LIKE wildcard.
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] LIKE " & pspParam.ParameterName)
				Else
					' Numbers, dates, Booleans and other non-string values keep exact matching.
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
				End If
	
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				' All LIKE and '=' clauses are combined with AND.
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					daTable.Fill(dtReturn)
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that fuzzy match the parameters specified. Allows the user to specify the field to sort by.
	''' </summary>
	''' <param name="strOrderBy">Field Name to sort by</param>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDttblEmployees
	
		Dim dtReturn As clsDttblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				If TypeOf (pspParam.Value) Is String Then
					' String values use LIKE here as well, so wildcards come from the caller's
					' value.
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] LIKE " & pspParam.ParameterName)
				Else
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
				End If
	
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				' The filter is completed before the sort expression is checked and ORDER BY is
				' added.
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Only allow field names, brackets, commas and sort directions in the sort expression.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
	
			' Add the ORDER BY clause to sort the data.
			strSQL = strSQL + " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					daTable.Fill(dtReturn)
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function

	''' <summary>
	''' Reads a single record from the tblEmployees table
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="intEmployeeID">Integer, Parameter</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intEmployeeID As Integer) As clsDttblEmployees
	
		' Unlike GetDataRow, no match gives an empty table, not Nothing.
		Dim dtReturn As clsDttblEmployees
	
		Try
	
			' If the connection has a pending local transaction, stTransaction must be that
			' transaction. SqlCommand refuses to run with Nothing in that case.
			Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					daTable.Fill(dtReturn)
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function

	''' <summary>
	''' Reads a single record from the tblEmployees table. Allows the user to specify the field to sort by.
	''' </summary>
	''' <param name="strOrderBy">Field Name to sort by</param>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="intEmployeeID">Integer, Parameter</param>
	''' <returns>A clsDttblEmployees datatable object</returns>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intEmployeeID As Integer) As clsDttblEmployees
	
		Dim dtReturn As clsDttblEmployees
	
		Try
	
			' Only allow field names, brackets, commas and sort directions in the sort expression.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
	
			' The ID is sent as a parameter, but strOrderBy is still pasted in, which is why the
			' pattern check runs first.
			Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dtReturn = New clsDttblEmployees
					daTable.Fill(dtReturn)
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dtReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <returns>A clsDstblEmployees dataset object</returns>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblEmployees
	
		Dim dsReturn As clsDstblEmployees
	
		Try
	
			Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]" 
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dsReturn = New clsDstblEmployees
					' The source table name must be "tblEmployees". Fill then loads the typed
					' table of that name inside the data set instead of adding a new one.
					daTable.Fill(dsReturn, "tblEmployees")
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dsReturn
	
	End Function
	
	''' <summary>
	''' Reads all records from the tblEmployees table. Allows the user to specify the field to sort by.
	''' </summary>
	''' <param name="strOrderBy">Field Name to sort by</param>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <returns>A clsDstblEmployees dataset object</returns>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblEmployees
	
		Dim dsReturn As clsDstblEmployees
	
		Try
	
			' Only allow field names, brackets, commas and sort directions in the sort expression.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
	
			' The same sort pattern rules apply as in GetDataTableSort. The rows go into the data
			' set's tblEmployees table.
			Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dsReturn = New clsDstblEmployees
					daTable.Fill(dsReturn, "tblEmployees")
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dsReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that match the parameters specified.
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDstblEmployees dataset object</returns>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblEmployees
	
		' Same filter rules as the GetDataTable overload with parameters. The result lands in the
		' data set's tblEmployees table.
		Dim dsReturn As clsDstblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				' "@Email" becomes "[Email] = @Email"; the column name must exist in tblEmployees.
				lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dsReturn = New clsDstblEmployees
					daTable.Fill(dsReturn, "tblEmployees")
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dsReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that match the parameters specified. Allows the user to specify the field to sort by.
	''' </summary>
	''' <param name="strOrderBy">Field Name to sort by</param>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDstblEmployees dataset object</returns>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblEmployees
	
		Dim dsReturn As clsDstblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				' WHERE must precede the ORDER BY added below.
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Only allow field names, brackets, commas and sort directions in the sort expression.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
	
			' Add the ORDER BY clause to sort the data.
			strSQL = strSQL + " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dsReturn = New clsDstblEmployees
					' The caller's SqlParameter objects are attached to this command by AddRange
					' above. They cannot be added to a second command's collection while they are
					' still in this one.
					daTable.Fill(dsReturn, "tblEmployees")
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dsReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that fuzzy match the parameters specified.
	''' </summary>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDstblEmployees dataset object</returns>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblEmployees
	
		' Same as GetDataTableLike, but the rows are loaded into the typed data set.
		Dim dsReturn As clsDstblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				' Only a value whose runtime type is String switches the clause to LIKE.
				If TypeOf (pspParam.Value) Is String Then
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] LIKE " & pspParam.ParameterName)
				Else
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
				End If
	
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dsReturn = New clsDstblEmployees
					daTable.Fill(dsReturn, "tblEmployees")
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dsReturn
	
	End Function

	''' <summary>
	''' Reads all records from the tblEmployees table that fuzzy match the parameters specified. Allows the user to specify the field to sort by.
	''' </summary>
	''' <param name="strOrderBy">Field Name to sort by</param>
	''' <param name="scConnection">An open and valid SqlConnection object</param>
	''' <param name="stTransaction">A valid SqlTransaction object or nothing if not using transactions</param>
	''' <param name="aspParams">A variable list of parameter pairs. Parameter in pairs should be named identically to their corresponding field name, including the @ prefix (e.g. @CustomerName, field name/type), or supplied to the paramname/paramvalue.</param>
	''' <returns>A clsDstblEmployees dataset object</returns>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblEmployees
	
		Dim dsReturn As clsDstblEmployees
	
		Try
	
			Dim strSQL As String
			Dim pspParam As SqlClient.SqlParameter
			Dim lstWhere As New List(Of String)
	
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
	
			' Build the filter using the parameters that were passed in.
			For Each pspParam In aspParams
				If Not pspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pspParam.ParameterName)
	
				' Same LIKE rule: String values use LIKE, all other values use '='.
				If TypeOf (pspParam.Value) Is String Then
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] LIKE " & pspParam.ParameterName)
				Else
					lstWhere.Add("[" & pspParam.ParameterName.Trim("@"c) & "] = " & pspParam.ParameterName)
				End If
	
			Next
	
			' This adds the WHERE .....
			If (lstWhere.Count > 0) Then
				' The filter is finished first, because ORDER BY has to follow WHERE.
				strSQL += " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
	
			' Only allow field names, brackets, commas and sort directions in the sort expression.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
	
			' Add the ORDER BY clause to sort the data.
			strSQL = strSQL + " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
	
			' Create a new SqlCommand object.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
	
				' Add the parameters.
				scCommand.Parameters.AddRange(aspParams)
	
				' Create a new SqlDataAdapter object.
				Using daTable As New SqlClient.SqlDataAdapter(scCommand)
	
					' Read the record into the dataset.
					dsReturn = New clsDstblEmployees
					' "tblEmployees" must match the typed table name in the data set so the typed
					' table is the one filled.
					daTable.Fill(dsReturn, "tblEmployees")
	
				End Using
	
			End Using
	
		Catch ex As Threading.ThreadAbortException
	
			' An Abort code exception has been generated. Throw it.
			Throw
	
		Catch ex As Exception
	
			' Throw a new exception.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
	
		End Try
	
		' Return data.
		Return dsReturn
	
	End Function

#End Region

End Class
