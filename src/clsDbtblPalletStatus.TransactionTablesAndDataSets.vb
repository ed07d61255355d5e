Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDbtblPalletStatus

	''' <summary>Retrieve a single instance of clsDrtblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	Friend Shared Function GetDataRow(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDrtblPalletStatus

		' The result stays Nothing when no row matches, so callers must test for Nothing.
		GetDataRow = Nothing

		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			' Each SqlParameter here is later added to the command's collection. A parameter can
			' belong to only one SqlParameterCollection at a time, so pass new parameter objects
			' for every call.
			For Each aspParam In aspParams

				' The check runs before any SQL is built, but it is inside the Try. Callers
				' therefore receive this message wrapped in the outer ApplicationException with
				' the table prefix.
				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				' The parameter name without its '@' doubles as the column name, so
				' "@PalletStatus" filters [PalletStatus]. A name that is not a column of
				' tblPalletStatus fails only when the command runs. Trim strips every leading and
				' trailing '@', so "@@PalletStatus" also yields [PalletStatus].
				lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				' Conditions are combined with AND only. With no parameters there is no WHERE
				' clause and every row is read.
				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Create the command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameterImplementation
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					' Create the typed datatable
					Using Table As New clsDttblPalletStatus

						' Fill the table
						DataAdapter.Fill(Table)

						' Return the appropriate value
						If Table.Rows.Count > 0 Then

							' Only the first row is returned. With several matches and no ORDER
							' BY, the server decides which row comes first.
							GetDataRow = Table.Rows(0)

						End If

					End Using

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			' A thread abort is rethrown before the general handler, so it keeps its type instead
			' of being wrapped in ApplicationException.
			Throw

		Catch excError As Exception

			' The original exception is kept as InnerException, and its message is also copied
			' into the new text.
			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDrtblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	Friend Shared Function GetDataRowLike(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDrtblPalletStatus

		' Works like GetDataRow with parameters, except that String values are compared with LIKE.
		' Returns the first matching row, or Nothing when none match.
		GetDataRowLike = Nothing

		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				' Only String values get LIKE, so the caller supplies any wildcards. "Fro%"
				' matches values starting with "Fro", while "Frozen" without '%' acts as an exact
				' match, except that '_' and '[' still act as pattern characters. Integers and
				' DBNull.Value fall through to '='. Under standard NULL comparison, '= NULL'
				' matches no row.
				If TypeOf aspParam.Value Is String Then

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)

				Else

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

				End If

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Create the command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameterImplementation
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					' Create the typed datatable
					Using Table As New clsDttblPalletStatus

						' Fill the table
						DataAdapter.Fill(Table)

						' Return the appropriate value
						If Table.Rows.Count > 0 Then

							GetDataRowLike = Table.Rows(0)

						End If

					End Using

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function


	''' <summary>Retrieve a single instance of clsDrtblPalletStatus for PK
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="intPalletStatus">Parameter for query</param>
	Friend Shared Function GetDataRow(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal intPalletStatus As Integer) _
			As clsDrtblPalletStatus

		' Primary key lookup. Returns the row for intPalletStatus, or Nothing when the key does
		' not exist.
		GetDataRow = Nothing

		Try

			Dim strSQL As String

			' The key goes in through a parameter. AddWithValue infers the SQL type from the
			' Integer argument.
			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]" _
				& " WHERE [PalletStatus] = @PalletStatus"

			' Create the command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameter's
				Command.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					' Create the typed datatable
					Using Table As New clsDttblPalletStatus

						' Fill the table
						DataAdapter.Fill(Table)

						' Return the appropriate value
						If Table.Rows.Count > 0 Then

							GetDataRow = Table.Rows(0)

						End If

					End Using

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	Friend Shared Function GetDataTable(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction) _
			As clsDttblPalletStatus

		' Returns every row in server order as a typed table. An empty table, not Nothing, means
		' the table has no rows.
		Try

			Dim strSQL As String

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					' The table is created only after the command and adapter exist. If Fill
					' throws, the function leaves through the Catch, so a partly filled table is
					' never returned.
					GetDataTable = New clsDttblPalletStatus

					' Fill opens the connection if it is closed and closes it again afterwards. An
					' already open connection is left open. When stTransaction is given, it must
					' belong to scConnection.
					DataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for parameter values, with custom sort
	''' </summary>
	''' <param name="strOrderBy">Custom sort</param>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <remarks>The string passed for sort must not contain the phrase "ORDER BY"</remarks>
	Friend Shared Function GetDataTableSort(
		ByVal strOrderBy As String,
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction) _
			As clsDttblPalletStatus

		' The sort string is validated before the SQL is built, so a rejected sort never reaches
		' the server.
		Try

			Dim strSQL As String

			' Only column names, directions and separators are allowed in the sort
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

			' The check above admits only letters, digits, underscore, whitespace, brackets,
			' commas and dots. For example, "[PalletstatusDescription] DESC, PalletStatus" passes,
			' while any ';', quote or '-' is rejected and reaches the caller as the wrapped
			' ApplicationException. Nothing or an empty string sorts by [PalletStatus].
			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletStatus]", strOrderBy)

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataTableSort = New clsDttblPalletStatus

					DataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	Friend Shared Function GetDataTable(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDttblPalletStatus

		' Filters by exact match on each parameter, using the same name-to-column rule as
		' GetDataRow. Returns an empty table when nothing matches.
		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the sql params
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataTable = New clsDttblPalletStatus

					DataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for parameter values, with custom sort
	''' </summary>
	''' <param name="strOrderBy">Custom sort</param>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	''' <remarks>The string passed for sort must not contain the phrase "ORDER BY"</remarks>
	Friend Shared Function GetDataTableSort(
		ByVal strOrderBy As String,
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDttblPalletStatus

		' Exact-match filters plus a custom sort. strOrderBy follows the same character rule as
		' the other sort overloads.
		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

			Next

			' WHERE must precede ORDER BY in the statement, so the sort is validated and appended
			' only after the filters are joined.
			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Only column names, directions and separators are allowed in the sort
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

			' Apply custom sort
			strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletStatus]", strOrderBy)

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the sql params
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataTableSort = New clsDttblPalletStatus

					DataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	Friend Shared Function GetDataTableLike(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDttblPalletStatus

		' Returns all rows matching the parameters, with String values compared by LIKE and other
		' values by '='.
		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				If TypeOf aspParam.Value Is String Then

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)

				Else

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

				End If

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the sql params
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataTableLike = New clsDttblPalletStatus

					DataAdapter.Fill(GetDataTableLike)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	Friend Shared Function GetDataTableLikeSort(
		ByVal strOrderBy As String,
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDttblPalletStatus

		' LIKE filtering plus a custom sort. The filters are built first, then the sort is
		' validated and appended.
		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				If TypeOf aspParam.Value Is String Then

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)

				Else

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

				End If

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Only column names, directions and separators are allowed in the sort
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

			' Apply custom sort
			strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletStatus]", strOrderBy)

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameterImplementation
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataTableLikeSort = New clsDttblPalletStatus

					DataAdapter.Fill(GetDataTableLikeSort)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for PK
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="intPalletStatus">Parameter for query</param>
	Friend Shared Function GetDataTable(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal intPalletStatus As Integer) _
			As clsDttblPalletStatus

		' Returns a table holding zero or one row for the key, depending on whether it exists.
		Try

			Dim strSQL As String

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]" _
				& " WHERE [PalletStatus] = @PalletStatus"

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameter's
				Command.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataTable = New clsDttblPalletStatus

					DataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDttblPalletStatus for parameter values, with custom sort
	''' </summary>
	''' <param name="strOrderBy">Custom sort</param>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="intPalletStatus">Parameter for query</param>
	''' <remarks>The string passed for sort must not contain the phrase "ORDER BY"</remarks>
	Friend Shared Function GetDataTableSort(
		ByVal strOrderBy As String,
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal intPalletStatus As Integer) _
			As clsDttblPalletStatus

		' Key filter plus a custom sort. With a single-row result the sort has no visible effect,
		' but strOrderBy is still validated and must still be valid SQL.
		Try

			Dim strSQL As String

			' Only column names, directions and separators are allowed in the sort
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]" _
				& " WHERE [PalletStatus] = @PalletStatus ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletStatus]", strOrderBy)

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameter's
				Command.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataTableSort = New clsDttblPalletStatus

					DataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDstblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	Friend Shared Function GetDataSet(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction) _
			As clsDstblPalletStatus

		' Returns every row inside the typed data set rather than a bare table.
		Try

			Dim strSQL As String

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataSet = New clsDstblPalletStatus

					' The source table name must match the typed data set's table so that rows
					' land there rather than in a new untyped table.
					DataAdapter.Fill(GetDataSet, "tblPalletStatus")

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDstblPalletStatus for parameter values, with custom sort
	''' </summary>
	''' <param name="strOrderBy">Custom sort</param>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <remarks>The string passed for sort must not contain the phrase "ORDER BY"</remarks>
	Friend Shared Function GetDataSetSort(
		ByVal strOrderBy As String,
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction) _
			As clsDstblPalletStatus

		Try

			Dim strSQL As String

			' Only column names, directions and separators are allowed in the sort
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletStatus]", strOrderBy)

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataSetSort = New clsDstblPalletStatus

					DataAdapter.Fill(GetDataSetSort, "tblPalletStatus")

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDstblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	Friend Shared Function GetDataSet(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDstblPalletStatus

		' Exact-match filters, returned as a typed data set under the same table name.
		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the sql params
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataSet = New clsDstblPalletStatus

					DataAdapter.Fill(GetDataSet, "tblPalletStatus")

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDstblPalletStatus for parameter values, with custom sort
	''' </summary>
	''' <param name="strOrderBy">Custom sort</param>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	''' <remarks>The string passed for sort must not contain the phrase "ORDER BY"</remarks>
	Friend Shared Function GetDataSetSort(
		ByVal strOrderBy As String,
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDstblPalletStatus

		' Exact-match filters plus a custom sort, returned as a data set. The sort follows the
		' same character rule as the other sort overloads.
		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Only column names, directions and separators are allowed in the sort
			If Not Regex.IsMatch(If(strOrderBy, ""), g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

			' Apply custom sort
			strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletStatus]", strOrderBy)

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameters
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataSetSort = New clsDstblPalletStatus

					DataAdapter.Fill(GetDataSetSort, "tblPalletStatus")

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

	''' <summary>Retrieve a single instance of clsDstblPalletStatus for parameter values
	''' </summary>
	''' <param name="scConnection">Connection to use when querying database</param>
	''' <param name="stTransaction">Transaction for querying database</param>
	''' <param name="aspParams">List of GetDataTable parameters</param>
	Friend Shared Function GetDataSetLike(
		ByVal scConnection As SqlClient.SqlConnection,
		ByVal stTransaction As SqlClient.SqlTransaction,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
			As clsDstblPalletStatus

		' LIKE filtering for String values, returned as a typed data set.
		Try

			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstrParamPlaceHolders As New List(Of String)

			strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

			For Each aspParam In aspParams

				If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
					"Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)

				If TypeOf aspParam.Value Is String Then

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)

				Else

					lstrParamPlaceHolders.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)

				End If

			Next

			If lstrParamPlaceHolders.Count > 0 Then

				strSQL &= " WHERE " & Join(lstrParamPlaceHolders.ToArray, " AND ")

			End If

			' Create command
			Using Command As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add the SqlParameters
				Command.Parameters.AddRange(aspParams)

				' Create the data adapter
				Using DataAdapter As New SqlDataAdapter(Command)

					GetDataSetLike = New clsDstblPalletStatus

					DataAdapter.Fill(GetDataSetLike, "tblPalletStatus")

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException

			Throw

		Catch excError As Exception

			Throw New ApplicationException(
				"clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " _
					& excError.Message, excError)

		End Try

	End Function

End Class
