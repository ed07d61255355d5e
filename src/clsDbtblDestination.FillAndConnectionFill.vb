' Reads rows of tblDestination into a DataTable of that name inside a caller-supplied DataSet.
' Every overload selects the same six columns. The overloads differ in four ways: whether they
' open their own connection from g_strConnectionString or run on a caller's connection (two of
' them also take a caller's transaction), how they filter (a list of SqlParameters, a single
' DestinationID, or no filter), whether string parameters match with LIKE instead of =, and
' whether a caller-supplied ORDER BY text is appended. Parameter-list overloads turn each
' parameter name into a column name, so callers must name parameters after real columns. Each
' overload lets a ThreadAbortException pass unchanged and wraps any other failure in an
' ApplicationException that keeps the original as InnerException.
Partial Friend NotInheritable Class clsDbtblDestination

	''' <summary>
	''' Fill a DataTable
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			' Each overload repeats this column list, so adding or renaming a column means editing
			' every copy in the class.
			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' Each parameter becomes one equality test whose column is the parameter name without
			' its '@'. For example, @DestinationName and @DestinationLocal give WHERE
			' [DestinationName] = @DestinationName AND [DestinationLocal] = @DestinationLocal.
			For Each sparam In aspParams
				' A name without a leading '@' stops the whole call before any SQL runs. The
				' exception thrown here is caught by the outer Catch and wrapped again, so callers
				' find this message in the InnerException.
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				' Trim strips '@' from both ends of the name, so '@DestinationID' becomes column
				' [DestinationID]. If the name does not match a column, the server rejects the
				' query and the error comes back wrapped.
				lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
			Next sparam
			' An empty parameter list adds no WHERE clause, so every row of the table is read.
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			' This overload owns its connection. It opens it here, and End Using disposes it even
			' when the fill throws before Close is reached.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand( _
				 strSQLString, _
				 scConnection)
					' The same parameter objects whose names appear in the WHERE text are
					' attached, so each placeholder gets its value by name.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
					 scCommand)
						' Fill creates the tblDestination table in the DataSet if it is not there.
						' If it already exists, rows are appended, or rows with a matching key are
						' refreshed when the DataTable has a primary key, so calling repeatedly on
						' the same DataSet accumulates rows.
						sdaDataAdapter.Fill(dsDataSet, "tblDestination")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are rethrown as they are instead of being reported as data errors.
			Throw
		Catch ex As Exception
			' Any other failure, including the '@' check above, becomes an ApplicationException
			' naming the table and the original message, with the original exception kept as
			' InnerException.
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' The WHERE clause is built exactly as in the parameter-list Fill; only the ORDER BY
			' step below is added.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
			Next sparam
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			' strOrderBy is appended verbatim after any WHERE, so it must be valid SQL such as
			' "[DestinationName] DESC". An empty string leaves " ORDER BY " with nothing after it,
			' which the server rejects and which reaches the caller as the wrapped
			' ApplicationException.
			strSQLString += " ORDER BY " & strOrderBy

			' The connection lifetime is the same as in the parameter-list Fill: it is opened here
			' and disposed at End Using.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand( _
				 strSQLString, _
				 scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
					 scCommand)
						' Sorting is done by the server, so rows are added to the DataTable in
						' ORDER BY order.
						sdaDataAdapter.Fill(dsDataSet, "tblDestination")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable using a Like statement
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' The operator for each parameter is chosen from the runtime type of its Value, not
			' from its declared SqlDbType.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				' A String Value uses LIKE; anything else, including numbers, DBNull or Nothing,
				' uses =. LIKE only widens the match when the caller puts wildcards in the value.
				' For example, Value "Port%" on @DestinationName gives [DestinationName] LIKE
				' @DestinationName and matches names starting with Port, while "Port" alone
				' matches only that exact text.
				If TypeOf sparam.Value Is String Then
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
				Else
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
				End If
			Next sparam
			' With no parameters the query reads every row, the same as the unfiltered overloads.
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand( _
				 strSQLString, _
				 scConnection)
					' Values go to the server unchanged; no wildcards are added here.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
					 scCommand)
						sdaDataAdapter.Fill(dsDataSet, "tblDestination")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable using a Like statement with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' The LIKE or = choice per parameter is the same as in FillLike. ORDER BY is then
			' added as in FillSort.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				' String values get LIKE, so a sorted wildcard search is written as, for example,
				' @DestinationName = "A%" with strOrderBy "[DestinationName]".
				If TypeOf sparam.Value Is String Then
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
				Else
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
				End If
			Next sparam
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			' The ORDER BY has to come after the WHERE clause, which is why it is appended only
			' once the filters are joined.
			strSQLString += " ORDER BY " & strOrderBy

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand( _
				 strSQLString, _
				 scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
					 scCommand)
						' The result is sorted and filtered on the server before any rows reach
						' the DataSet.
						sdaDataAdapter.Fill(dsDataSet, "tblDestination")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Fill a DataTable
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intDestinationID As Integer)
		Try
			' A Const works here because this statement takes no caller text; its only input is
			' the @DestinationID value.
			Const strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]" & _
			" WHERE [DestinationID] = @DestinationID"

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand( _
				 strSQLString, _
				 scConnection)
					' AddWithValue infers SqlDbType.Int from the Integer argument. An ID with no
					' matching row adds no rows and raises no error.
					scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
					Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
					 scCommand)
						' Rows are merged into any existing tblDestination table in the DataSet,
						' as in the other overloads.
						sdaDataAdapter.Fill(dsDataSet, "tblDestination")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intDestinationID As Integer)
		Try
			' Dim is used instead of Const because strOrderBy is only known at run time. The ORDER
			' BY text follows the fixed WHERE on DestinationID.
			Dim strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]" & _
			" WHERE [DestinationID] = @DestinationID" & _
			" ORDER BY " & strOrderBy

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand( _
				 strSQLString, _
				 scConnection)
					' The ID is bound as a parameter; only the ORDER BY text is concatenated into
					' the SQL.
					scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
					Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
					 scCommand)
						sdaDataAdapter.Fill(dsDataSet, "tblDestination")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection)
		Try
			' With no filter, every row of tblDestination is read over the caller's connection.
			Const strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' The caller owns the connection: this method does not open, close or dispose it. Only
			' the command and the adapter are disposed here.
			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)

				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					' If the caller's connection is closed, the adapter opens it for this read and
					' closes it again afterwards; a connection that is already open is left open.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection)
		Try
			' The caller's ORDER BY text is concatenated directly after the FROM clause because
			' there is no WHERE in this overload.
			Dim strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]" & _
			" ORDER BY " & strOrderBy

			' The command runs on the caller's connection, which stays as the caller left it once
			' the command is disposed.
			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)

				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					' A closed connection is opened only for this fill; an open one stays open for
					' the caller's next statement.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' This builds the same name-to-column WHERE as the overload that opens its own
			' connection, including the '@' check.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
			Next sparam
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			' The command runs on the caller's connection rather than one opened from
			' g_strConnectionString, so several reads can share one connection.
			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)
				' The parameter objects are placed in this command's collection, matching the
				' placeholders by name.
				ocmdCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' The filters are joined with AND, so a row must satisfy every parameter to be
			' returned.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
			Next sparam
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			' ORDER BY is added only after the WHERE clause is complete. strOrderBy must be valid
			' SQL text, as in the other sorted overloads.
			strSQLString += " ORDER BY " & strOrderBy

			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)
				' The parameters are attached after the text is final, so every name used in the
				' WHERE clause has a value.
				ocmdCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Fill a DataTable using a Like statement
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' String values produce LIKE and all other values produce =, the same as the FillLike
			' that opens its own connection.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				' The test is on Value, so a parameter whose Value is DBNull is matched with =
				' even if it is meant for a text column.
				If TypeOf sparam.Value Is String Then
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
				Else
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
				End If
			Next sparam
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)
				' The connection's state is left to the adapter and the caller, as in the other
				' caller-connection overloads.
				ocmdCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable using a Like statement with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' This combines the LIKE filter building with an appended ORDER BY, all on the
			' caller's connection.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				' For example, @DestinationName = "%North%" and @DestinationLocal = True give
				' [DestinationName] LIKE @DestinationName AND [DestinationLocal] =
				' @DestinationLocal.
				If TypeOf sparam.Value Is String Then
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
				Else
					lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
				End If
			Next sparam
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			' The sort text comes last, after the joined filters, so the statement reads SELECT …
			' FROM … WHERE … ORDER BY ….
			strSQLString += " ORDER BY " & strOrderBy

			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)
				ocmdCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					' Filtered, sorted rows are added to the tblDestination table in the caller's
					' DataSet.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal intDestinationID As Integer)
		Try
			' The fixed statement filters on DestinationID only, with the value bound below.
			Const strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]" & _
			" WHERE [DestinationID] = @DestinationID"

			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)
				' The Integer argument is typed as SqlDbType.Int by AddWithValue. An unmatched ID
				' leaves the DataTable without new rows and raises no error.
				ocmdCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					' The connection is opened and closed around this fill only if the caller
					' passed it closed.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal intDestinationID As Integer)
		Try
			' The statement is built at run time because strOrderBy is appended after the fixed ID
			' filter.
			Dim strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]" & _
			" WHERE [DestinationID] = @DestinationID" & _
			" ORDER BY " & strOrderBy

			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection)
				' Only the ID is parameterised; the sort text is already part of the SQL string.
				ocmdCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
		Try
			' An unfiltered read, meant to run inside the caller's transaction.
			Const strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' The command is enlisted in the caller's transaction. SqlClient refuses to run a
			' command on a connection with a pending local transaction unless the command's
			' Transaction is set, so code inside a transaction needs this overload rather than the
			' connection-only one.
			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection, _
			 stTransaction)

				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					' The read runs inside the transaction, so it sees that transaction's own
					' uncommitted changes. Committing or rolling back is left to the caller.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable with an order by
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
		Try
			' The sort text is appended directly after FROM because this overload has no filter.
			Dim strSQLString As String = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]" & _
			" ORDER BY " & strOrderBy

			' The transaction must belong to scConnection; the command is bound to both.
			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection, _
			 stTransaction)

				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					' A failure here is wrapped like the others, and the transaction is left for
					' the caller to roll back or commit.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Fill a DataTable
	''' </summary>
	''' <param name="dsDataSet">DataSet containing the DataTable to be filled.  A DataTable named "tblDestination" will be filled.</param>
	''' <returns>void</returns>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		Try
			Dim strSQLString As String

			Dim lstrWhere As New List(Of String)
			Dim sparam As SqlClient.SqlParameter

			strSQLString = "SELECT" & _
			" [DestinationID], " & _
			" [DestinationName], " & _
			" [DestinationLocal], " & _
			" [DestinationStock], " & _
			" [SSMA_TimeStamp], " & _
			" [DestinationWeightResolution]" & _
			" FROM [tblDestination]"

			' The WHERE clause is built from parameter names exactly as in the other
			' parameter-list Fill overloads.
			For Each sparam In aspParams
				If Not sparam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
				End If
				lstrWhere.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
			Next sparam
			If lstrWhere.Count > 0 Then
				strSQLString += " WHERE " & Join(lstrWhere.ToArray, " AND ")
			End If

			' The transaction is passed together with the connection so the filtered read runs
			' inside the caller's transaction.
			Using ocmdCommand As New SqlClient.SqlCommand( _
			 strSQLString, _
			 scConnection, _
			 stTransaction)
				' The parameter objects are attached to this command, in the same order they were
				' named in the WHERE text.
				ocmdCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlClient.SqlDataAdapter( _
				 ocmdCommand)
					' The result follows the same merge rules into the tblDestination DataTable as
					' every other overload.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException( _
			 "clsDbtblDestination.Fill: Error retrieving data from table """ & "tblDestination" & """: " & ex.Message, ex)
		End Try
	End Sub


End Class
