Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblAbsent


#Region "Query Methods:  GetDataTable / GetDataSet"

	' Accepts only known column names, each with an optional ASC or DESC.
	Private Shared Function CheckedAbsentOrderBy(ByVal strOrderBy As String) As String
		' A Nothing or empty order is rejected here rather than producing "ORDER BY" with nothing
		' after it. Every caller builds its SQL inside its Try before opening the connection, so
		' callers receive this ArgumentException wrapped in an ApplicationException, and no
		' connection is opened.
		If String.IsNullOrEmpty(strOrderBy) Then
			Throw New ArgumentException("Sort order is empty.")
		End If

		' Each comma-separated term is checked on its own. A trailing or doubled comma leaves an
		' empty term, which fails the pattern and rejects the whole order.
		For Each strTerm As String In strOrderBy.Split(","c)
			' The sort text goes into the SQL as it stands, because ORDER BY cannot take a
			' parameter. Only the five tblAbsent columns are allowed, each optionally bracketed or
			' prefixed with the table name and followed by ASC or DESC, in any letter case. For
			' example "AbsentDate DESC, [tblAbsent].[AbsentID]" passes, while "AbsentDate; DROP"
			' and "AbsentDate DESC ASC" fail.
			If Not Regex.IsMatch(strTerm, _
			 "^\s*(\[?tblAbsent\]?\.)?\[?(AbsentID|AbsentDate|AbsentBoatID|AbsentReasonID|AbsentNote)\]?(\s+(ASC|DESC))?\s*$", _
			 RegexOptions.IgnoreCase) Then
				' The message quotes the whole order, not just the term that failed.
				Throw New ArgumentException("Invalid sort order: " & strOrderBy)
			End If
		Next

		' The accepted text is returned unchanged, including its spacing and case.
		Return strOrderBy
	End Function

	'------------------------------------------------------------
	'   GetDataTable( ) Methods:
	'
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblAbsent
		' The sort check runs while strSQL is built inside this Try. An invalid order therefore
		' comes out as the ApplicationException below, with the ArgumentException as its inner
		' exception.
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			"SELECT [AbsentID], " & _
				"[AbsentDate], " & _
				"[AbsentBoatID], " & _
				"[AbsentReasonID], " & _
				"[AbsentNote] " & _
			"FROM [tblAbsent] " & _
			"ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)


					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data table.
						GetDataTableSort = New clsDttblAbsent


						' Fill the data table.
						da.Fill(GetDataTableSort)


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			' This catch must stay ahead of the general one, which would otherwise also match a
			' thread abort and wrap it. Rethrowing keeps the original exception type for callers.
			Throw

		Catch ex As Exception
			' Every other failure is rethrown with the table name in the message and the original
			' exception kept as InnerException. This includes the validation errors raised above.
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataTable: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent
		Try
			' Setup the WHERE Clause, if a SqlParameter is passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], " & _
				"[AbsentDate], " & _
				"[AbsentBoatID], " & _
				"[AbsentReasonID], " & _
				"[AbsentNote] " & _
			"FROM [tblAbsent]"

			' Only the parameter names go into the WHERE text. The values are always sent as
			' parameters, never written into the SQL.
			For Each aspParam In aspParams
				' Without the leading '@' the name would not match its placeholder in the SQL.
				' This exception is raised inside the Try, so callers see it wrapped in a second
				' ApplicationException.
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				Else
					' Trim removes '@' from both ends, so "@AbsentNote" gives the column
					' [AbsentNote]. Conditions are joined with AND, so {"@AbsentBoatID"=3,
					' "@AbsentReasonID"=1} gives "WHERE [AbsentBoatID] = @AbsentBoatID AND
					' [AbsentReasonID] = @AbsentReasonID".
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			' WHERE is added only when there is at least one condition, because "WHERE" with
			' nothing after it is a syntax error.
			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data table.
						GetDataTable = New clsDttblAbsent


						' Fill the data table.
						da.Fill(GetDataTable)


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataTable: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' The filtering is the same as GetDataTable(ParamArray), with sorting added. The ORDER BY is
	''' appended after the WHERE, as SQL requires. The sort order is the first argument because a
	''' ParamArray must be the last parameter.
	''' </summary>
	Friend Shared Function GetDataTableSort( _
	ByVal strOrderBy As String, _
	ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent
		Try
			' Setup the WHERE Clause, if SqlParameters are passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
				"FROM [tblAbsent]"

			For Each aspParam In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				Else
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Add the ORDER BY Clause.
			strSQL = strSQL & " ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data table.
						GetDataTableSort = New clsDttblAbsent


						' Fill the data table.
						da.Fill(GetDataTableSort)


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataTable: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function


	'Liked Search function
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent
		' This works like GetDataTable(ParamArray), except that a parameter whose value is a
		' String is matched with LIKE. The caller supplies any % or _ wildcards. "net" alone
		' behaves much like equality, while "%net%" matches any note containing it.
		Try
			' Setup the WHERE Clause, if a SqlParameter is passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
				"FROM [tblAbsent]"

			For Each aspParam In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				End If
				' Only the runtime type of Value decides. Numbers, dates, DBNull.Value and Nothing
				' all fall through to "=". For example {"@AbsentNote"="%net%", "@AbsentBoatID"=3}
				' gives "WHERE [AbsentNote] LIKE @AbsentNote AND [AbsentBoatID] = @AbsentBoatID".
				If TypeOf aspParam.Value Is String Then
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] LIKE " & aspParam.ParameterName)
				Else
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data table.
						GetDataTableLike = New clsDttblAbsent


						' Fill the data table.
						da.Fill(GetDataTableLike)


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataTable: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' The LIKE filtering is as in GetDataTableLike, followed by the checked ORDER BY.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort( _
	ByVal strOrderBy As String, _
	ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent
		Try
			' Setup the WHERE Clause, if SqlParameters are passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
				"FROM [tblAbsent]"

			For Each aspParam In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				End If
				If TypeOf aspParam.Value Is String Then
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] LIKE " & aspParam.ParameterName)
				Else
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Add the ORDER BY Clause.
			strSQL = strSQL & " ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data table.
						GetDataTableLikeSort = New clsDttblAbsent


						' Fill the data table.
						da.Fill(GetDataTableLikeSort)


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataTable: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function


	'   Typed Parameter(s) GetDataTable( ) Methods:
	Friend Shared Function GetDataTable(ByVal intAbsentID As Integer) As clsDttblAbsent
		' AddWithValue with an Integer sends @AbsentID as an int. An id that matches no row gives
		' an empty table, not an error.
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			"SELECT [AbsentID], " & _
				"[AbsentDate], " & _
				"[AbsentBoatID], " & _
				"[AbsentReasonID], " & _
				"[AbsentNote] " & _
			 "FROM [tblAbsent] " & _
			 "WHERE [AbsentID] = @AbsentID"

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add the parameter(s).
					cmd.Parameters.AddWithValue("@AbsentID", intAbsentID)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data table.
						GetDataTable = New clsDttblAbsent


						' Fill the data table.
						da.Fill(GetDataTable)


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataTable: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' The order is validated before the connection opens, so an invalid order fails even when the
	''' id exists.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal intAbsentID As Integer) As clsDttblAbsent
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
			 "FROM [tblAbsent] " & _
			 "WHERE [AbsentID] = @AbsentID " & _
			 "ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add the parameter(s).
					cmd.Parameters.AddWithValue("@AbsentID", intAbsentID)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data table.
						GetDataTableSort = New clsDttblAbsent


						' Fill the data table.
						da.Fill(GetDataTableSort)


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataTable: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function


	'   GetDataSet( ) Methods:
	Friend Shared Function GetDataSet() As clsDstblAbsent
		' Rows go into the data set table named "tblAbsent". Fill creates a new table when the
		' data set has none by that name, so this name has to match the typed table's.
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			"SELECT [AbsentID], " & _
				"[AbsentDate], " & _
				"[AbsentBoatID], " & _
				"[AbsentReasonID], " & _
				"[AbsentNote] " & _
			 "FROM [tblAbsent]"

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSet = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSet, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' The checked order is spliced in before the connection opens. An invalid order never reaches
	''' the database.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblAbsent
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
			 "FROM [tblAbsent] " & _
			 "ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSetSort = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSetSort, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' This is the same equality filtering as GetDataTable(ParamArray), but the rows go into the
	''' data set's "tblAbsent" table.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
		Try
			' Setup the WHERE Clause, if a SqlParameter is passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], " & _
				"[AbsentDate], " & _
				"[AbsentBoatID], " & _
				"[AbsentReasonID], " & _
				"[AbsentNote] " & _
			"FROM [tblAbsent]"

			For Each aspParam In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				Else
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSet = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSet, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' This is the equality filtering of GetDataSet(ParamArray) followed by the checked ORDER BY,
	''' which must come after the WHERE.
	''' </summary>
	Friend Shared Function GetDataSetSort( _
	ByVal strOrderBy As String, _
	ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
		Try
			' Setup the WHERE Clause, if SqlParameters are passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
				"FROM [tblAbsent]"

			For Each aspParam In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				Else
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Add the ORDER BY Clause.
			strSQL = strSQL & " ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSetSort = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSetSort, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function


	'Liked Search function
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
		' String values are matched with LIKE and all other values with "=", as in
		' GetDataTableLike. The result is filled into the data set.
		Try
			' Setup the WHERE Clause, if a SqlParameter is passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
				"FROM [tblAbsent]"

			For Each aspParam In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				End If
				If TypeOf aspParam.Value Is String Then
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] LIKE " & aspParam.ParameterName)
				Else
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSetLike = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSetLike, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

	Friend Shared Function GetDataSetLikeSort( _
	ByVal strOrderBy As String, _
	ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
		' This combines the LIKE filtering of GetDataSetLike with the checked ORDER BY appended
		' after the WHERE.
		Try
			' Setup the WHERE Clause, if SqlParameters are passed into the function.
			Dim strWhere As String
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim strParams As New List(Of String)

			' Assign SQL Statement.
			strSQL = _
			"SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
				"FROM [tblAbsent]"

			For Each aspParam In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then	'if a paramter does not start with @
					Throw New ApplicationException _
					 ("Parameter name missing leading '@'. " & _
					  "Parameter: " & aspParam.ParameterName)
				End If
				If TypeOf aspParam.Value Is String Then
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] LIKE " & aspParam.ParameterName)
				Else
					strParams.Add("[" & _
					 aspParam.ParameterName.Trim(New Char() {"@"c}) & _
					 "] = " & aspParam.ParameterName)
				End If
			Next

			If strParams.Count > 0 Then
				strWhere = " WHERE " & Join(strParams.ToArray, " AND ")

				' Add the WHERE Clause.
				strSQL = strSQL & strWhere
			End If

			' Add the ORDER BY Clause.
			strSQL = strSQL & " ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add all the parameters.
					cmd.Parameters.AddRange(aspParams)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSetLikeSort = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSetLikeSort, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function


	'   Typed Parameter(s) GetDataSet( ) Methods:
	Friend Shared Function GetDataSet(ByVal intAbsentID As Integer) As clsDstblAbsent
		' The id is sent as an int parameter. A missing id leaves the tblAbsent table empty rather
		' than raising an error.
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			 "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
			 "FROM [tblAbsent] " & _
			 "WHERE [AbsentID] = @AbsentID"

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add the parameter(s).
					cmd.Parameters.AddWithValue("@AbsentID", intAbsentID)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSet = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSet, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function


	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intAbsentID As Integer) As clsDstblAbsent
		' The order is validated while the SQL is built, before the id is used.
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			 "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
			 "FROM [tblAbsent] " & _
			 "WHERE [AbsentID] = @AbsentID " & _
			 "ORDER BY " & CheckedAbsentOrderBy(strOrderBy)

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add the parameter(s).
					cmd.Parameters.AddWithValue("@AbsentID", intAbsentID)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetDataSetSort = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetDataSetSort, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetDataSet: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function


	'   GetRecord( ) Methods:
	Friend Shared Function GetRecord(ByVal intAbsentID As Integer) As clsDstblAbsent
		' This runs the same query as GetDataSet(Integer). A missing id gives an empty tblAbsent
		' table rather than Nothing or an error, so callers check the row count.
		Try
			' Assign SQL Statement.
			Dim strSQL As String = _
			 "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
			 "FROM [tblAbsent] " & _
			 "WHERE [AbsentID] = @AbsentID"

			' Create a new connection.
			Using cn As New SqlConnection(mdlDeclaration.g_strConnectionString)

				' Open the connection.
				cn.Open()

				' Create a new command.
				Using cmd As New SqlCommand(strSQL, cn)

					' Add the parameter(s).
					cmd.Parameters.AddWithValue("@AbsentID", intAbsentID)

					' Create a new adapter.
					Using da As New SqlDataAdapter(cmd)


						' Create a new data set.
						GetRecord = New clsDstblAbsent


						' Fill the data set.
						da.Fill(GetRecord, "tblAbsent")


					End Using
				End Using

				' Close the connection.
				cn.Close()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsDbtblAbsent.GetRecord: " & _
			 "Error retrieving data from table ""tblAbsent"": " & _
			 ex.Message, ex)
		End Try
	End Function

#End Region



End Class
