Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblBoat

#Region "Public Methods"

	''' <summary>
	''' Returns data from table with the specified prmary key. 
	''' It returns a strong typed data table as defined by the Strongly typed data table.
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="intBoatID">Specifies column value for WHERE clause for column BoatID</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	''' <remarks>Calling this method is equivalent
	''' to calling GetDataTable method passing following filters:
	''' <list type="bullet">
	'''     <item>intBoatID = Value for BoatID.</item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataTable(scConnection As SqlConnection,
			stTransaction As SqlTransaction, intBoatID As Integer) As clsDttblBoat

		' When no row has this BoatID the result is an empty table, not Nothing.
		Dim sSQL As String

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"

			' If stTransaction is not Nothing it must belong to scConnection. While the connection
			' has a pending local transaction, SqlClient refuses to run a command that is not
			' enlisted in it.
			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				' AddWithValue infers SqlDbType.Int from the Integer argument.
				comTemp.Parameters.AddWithValue("@BoatID", intBoatID)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataTable = New clsDttblBoat
					' Fill opens scConnection if it is closed and closes it again afterwards; a
					' connection that is already open is left open.
					daTemp.Fill(GetDataTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' Rethrown as is, so an abort is not turned into an ApplicationException by the
			' general handler below.
			Throw

		Catch ex As Exception

			' The original exception stays available as InnerException; only its message is copied
			' into the new text.
			Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns data from table records, ordered by a specified expression. 
	''' It returns a strong typed data table as defined by the Strongly typed data table.
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="strOrderBy">The order expression used to sort retrieved data.</param>
	''' <param name="intBoatID">Specifies column value for WHERE clause for column BoatID</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	''' <remarks>Calling this method is equivalent
	''' to calling GetDataTable method passing following filters:
	''' <list type="bullet">
	'''     <item>intBoatID = Value for BoatID.</item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection,
			stTransaction As SqlTransaction, intBoatID As Integer) As clsDttblBoat

		Dim sSQL As String

		Try

			' The sort expression is checked before the command is built. The BoatID filter comes
			' first and the ORDER BY last.
			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID ORDER BY " & CheckOrderBy(strOrderBy)

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				comTemp.Parameters.AddWithValue("@BoatID", intBoatID)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataTableSort = New clsDttblBoat
					daTemp.Fill(GetDataTableSort)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns all data table records. 
	''' It returns a strong typed data set as defined by the Strongly typed data set.
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetDataSet(scConnection As SqlConnection,
			stTransaction As SqlTransaction) As clsDstblBoat

		Dim sSQL As String

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataSet = New clsDstblBoat
					' Passing "tblBoat" as the source-table name makes Fill load the rows into the
					' data set's table of that name instead of a default "Table".
					daTemp.Fill(GetDataSet, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try


	End Function


	''' <summary>
	''' It returns a strong typed data set as defined by the Strongly typed data set.
	''' It returns all table records, ordered by a specified expression. 
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="strOrderBy">The order expression used to sort retrieved data.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection,
			stTransaction As SqlTransaction) As clsDstblBoat

		Dim sSQL As String

		Try

			' A rejected sort expression throws here, before any command is created, and is
			' wrapped like any other failure.
			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] ORDER BY " & CheckOrderBy(strOrderBy)

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataSetSort = New clsDstblBoat
					daTemp.Fill(GetDataSetSort, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try


	End Function


	''' <summary>
	''' It returns a strong typed data set as defined by the Strongly typed data set.
	''' It returns table records based on the query filter specified by the aspParams parameter. 
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetDataSet(scConnection As SqlConnection,
			stTransaction As SqlTransaction,
			ParamArray aspParams As SqlParameter()) As clsDstblBoat

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				' Every parameter is checked before the command exists, so one bad name aborts the
				' whole call.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				' The parameter name doubles as the column name, so "@BoatName" becomes
				' "[BoatName] = @BoatName". Trim removes every '@' from both ends. What remains
				' must name a tblBoat column exactly, or the query fails and is wrapped below.
				aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next spParam

			If aslFields.Count > 0 Then
				' With no parameters the list stays empty and no WHERE clause is added, so every
				' row is returned. Several parameters are joined with AND, for example "WHERE
				' [BoatName] = @BoatName AND [BoatReal] = @BoatReal".
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				' The caller's SqlParameter objects are attached as they are. A SqlParameter can
				' belong to only one SqlParameterCollection, so the same objects cannot be reused
				' in a second call.
				comTemp.Parameters.AddRange(aspParams)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataSet = New clsDstblBoat
					' With an empty parameter list this returns the same rows as the parameterless
					' GetDataSet.
					daTemp.Fill(GetDataSet, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try


	End Function


	''' <summary>
	''' It returns a strong typed data set as defined by the Strongly typed data set.
	''' It returns all table records based on the query filter specified by the aspParams parameter, ordered by a specified expression. 
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="strOrderBy">The order expression used to sort retrieved data.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection,
			stTransaction As SqlTransaction,
			ParamArray aspParams As SqlParameter()) As clsDstblBoat

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			' ORDER BY must come after the WHERE clause, so it is appended only once the filter is
			' complete.
			sSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				comTemp.Parameters.AddRange(aspParams)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataSetSort = New clsDstblBoat
					' Rows arrive in the order given by strOrderBy, after the equality filter has
					' been applied.
					daTemp.Fill(GetDataSetSort, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try


	End Function

	''' <summary>
	''' It returns a strong typed data set as defined by the Strongly typed data set.
	''' It returns table records using the LIKE predicate for string values, 
	''' based on the query filter specified by the aspParams parameter. 
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetDataSetLike(scConnection As SqlConnection,
			stTransaction As SqlTransaction,
			ParamArray aspParams As SqlParameter()) As clsDstblBoat

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				' The choice follows the runtime type of Value, not the parameter's SqlDbType.
				' Only a String gets LIKE, so the caller must supply any '%' or '_' wildcards, and
				' a string without them acts much like an exact match. Numbers, DBNull and Nothing
				' fall through to "=".
				If TypeOf spParam.Value Is String Then
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				' The same parameter objects supply both the column names already written into the
				' SQL and the values bound here, so their names must not be changed in between.
				comTemp.Parameters.AddRange(aspParams)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataSetLike = New clsDstblBoat
					daTemp.Fill(GetDataSetLike, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try


	End Function

	''' <summary>
	''' It returns a strong typed data set as defined by the Strongly typed data set.
	''' It returns table records using the LIKE predicate for string values, 
	''' based on the query filter specified by the aspParams parameter, ordered by a specified expression. 
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="strOrderBy">The order expression used to sort retrieved data.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection,
			stTransaction As SqlTransaction,
			ParamArray aspParams As SqlParameter()) As clsDstblBoat

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				If TypeOf spParam.Value Is String Then
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			sSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				comTemp.Parameters.AddRange(aspParams)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataSetLikeSort = New clsDstblBoat
					' Wildcard matches come back sorted by strOrderBy; the filter and the sort are
					' independent.
					daTemp.Fill(GetDataSetLikeSort, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try


	End Function


	''' <summary>
	''' Returns data from table with the specified prmary key. 
	''' It returns a strong typed data set as defined by the Strongly typed data set.
	''' </summary>
	''' <param name="scConnection">The data connection to use</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="intBoatID">Specifies column value for WHERE clause for column BoatID</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	''' <remarks>Calling this method is equivalent
	''' to calling GetDataSet method passing following filters:
	''' <list type="bullet">
	'''     <item>intBoatID = Value for BoatID.</item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataSet(scConnection As SqlConnection,
			stTransaction As SqlTransaction, intBoatID As Integer) As clsDstblBoat

		Dim sSQL As String

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				comTemp.Parameters.AddWithValue("@BoatID", intBoatID)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetDataSet = New clsDstblBoat
					' When no row has this BoatID, the tblBoat table in the result is empty rather
					' than the data set being Nothing.
					daTemp.Fill(GetDataSet, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Retrieves and returns a typed dataset for a specific record from table based on the specified primary ke. 
	''' </summary>
	''' <param name="scConnection">The data connection to use.</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="intBoatID">The BoatID column Value for filtering data.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	''' <remarks>
	''' Calling this method is equivalent to calling
	''' GetDataSet method passing following filters:
	''' <list type="bullet">
	'''     <item>intBoatID = Value for BoatID.</item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetRecord(scConnection As SqlConnection,
			stTransaction As SqlTransaction, intBoatID As Integer) As clsDstblBoat

		Dim sSQL As String

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				comTemp.Parameters.AddWithValue("@BoatID", intBoatID)

				Using daTemp As New SqlDataAdapter(comTemp)

					' Loads the same rows as GetDataSet for this BoatID; an unknown BoatID gives
					' an empty tblBoat table.
					GetRecord = New clsDstblBoat
					daTemp.Fill(GetRecord, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try


	End Function

	''' <summary>
	''' Retrieves and returns a typed dataset for a specific record from table based on the query filter
	''' specified by the aspParams parameter. 
	''' </summary>
	''' <param name="scConnection">The data connection to use.</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetRecord(scConnection As SqlConnection,
			stTransaction As SqlTransaction,
			ParamArray aspParams As SqlParameter()) As clsDstblBoat

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				' The result is not limited to one row; every row matching all the parameters is
				' loaded.
				comTemp.Parameters.AddRange(aspParams)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetRecord = New clsDstblBoat
					daTemp.Fill(GetRecord, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Retrieves and returns a typed dataset for a specific record from table based on the query filter
	''' specified by the aspParams parameter using the LIKE predicate for string values. 
	''' </summary>
	''' <param name="scConnection">The data connection to use.</param>
	''' <param name="stTransaction">The data transaction to use or Nothing if no transaction.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <seealso cref="clsDstblBoat"></seealso>
	Friend Shared Function GetRecordLike(scConnection As SqlConnection,
			stTransaction As SqlTransaction,
			ParamArray aspParams As SqlParameter()) As clsDstblBoat

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				' With wildcards the filter can match many rows, and all of them are loaded into
				' the result.
				If TypeOf spParam.Value Is String Then
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			Using comTemp As New SqlCommand(sSQL, scConnection, stTransaction)

				comTemp.Parameters.AddRange(aspParams)

				Using daTemp As New SqlDataAdapter(comTemp)

					GetRecordLike = New clsDstblBoat
					daTemp.Fill(GetRecordLike, "tblBoat")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Deprecated  Public Methods"
	''' <summary>
	''' Fills the given dataset with all table records. 
	''' </summary>
	''' <param name="dsDataSet">The dataset to fill.</param>
	''' <remarks>
	''' This method is deprecated. Please use GetDataSet method instead.
	''' </remarks>
	Friend Shared Sub Fill(dsDataSet As DataSet)

		Dim sSQL As String

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' This method opens its own connection from g_strConnectionString and runs outside any
			' caller's transaction. Using disposes the connection even when Fill throws; the
			' explicit Close runs only on success.
			Using cnConnection As New SqlConnection(g_strConnectionString)

				cnConnection.Open()

				Using cmdCommand As New SqlCommand(sSQL, cnConnection)

					Using daDataAdapter As New SqlDataAdapter(cmdCommand)

						' Rows are added to whatever dsDataSet already holds; Fill does not clear
						' the table first, and rows with a matching primary key are refreshed.
						daDataAdapter.Fill(dsDataSet, "tblBoat")

					End Using

				End Using

				cnConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Fills the given dataset with all table records, ordered by a specified expression. 
	''' </summary>
	''' <param name="dsDataSet">The dataset to fill.</param>
	''' <param name="strOrderBy">The order expression used to sort retrieved data.</param>
	''' <remarks>
	''' This method is deprecated. Please use GetDataSet method instead.
	''' </remarks>
	Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String)

		Dim sSQL As String

		Try

			' CheckOrderBy runs before the connection opens, so a rejected expression never
			' reaches the server.
			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] ORDER BY " & CheckOrderBy(strOrderBy)

			Using cnConnection As New SqlConnection(g_strConnectionString)

				cnConnection.Open()

				Using cmdCommand As New SqlCommand(sSQL, cnConnection)

					Using daDataAdapter As New SqlDataAdapter(cmdCommand)

						daDataAdapter.Fill(dsDataSet, "tblBoat")

					End Using

				End Using

				cnConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Fills the given dataset with the table records based on the query filter
	''' specified by the aspParams parameter. 
	''' </summary>
	''' <param name="dsDataSet">The dataset to fill.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <remarks>
	''' This method is deprecated. Please use GetDataSet method instead.
	''' </remarks>
	Friend Shared Sub Fill(dsDataSet As DataSet, ParamArray aspParams As SqlParameter())

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			' The filter is built and checked before this connection opens, so a name without '@'
			' fails without a round trip.
			Using cnConnection As New SqlConnection(g_strConnectionString)

				cnConnection.Open()

				Using cmdCommand As New SqlCommand(sSQL, cnConnection)

					cmdCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlDataAdapter(cmdCommand)

						daDataAdapter.Fill(dsDataSet, "tblBoat")

					End Using

				End Using

				cnConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Fills the given dataset with the table records based on the query filter
	''' specified by the aspParams parameter, ordered by a specified expression. 
	''' </summary>
	''' <param name="dsDataSet">The dataset to fill.</param>
	''' <param name="strOrderBy">The order expression used to sort retrieved data.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <remarks>
	''' This method is deprecated. Please use GetDataSet method instead.
	''' </remarks>
	Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String, ParamArray aspParams As SqlParameter())

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			' The sort is appended after the WHERE clause and before the connection opens.
			sSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cnConnection As New SqlConnection(g_strConnectionString)

				cnConnection.Open()

				Using cmdCommand As New SqlCommand(sSQL, cnConnection)

					cmdCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlDataAdapter(cmdCommand)

						daDataAdapter.Fill(dsDataSet, "tblBoat")

					End Using

				End Using

				cnConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Fills the given dataset with the table records based on the query filter
	''' specified by the aspParams parameter using the LIKE predicate for string values. 
	''' </summary>
	''' <param name="dsDataSet">The dataset to fill.</param>
	''' <param name="aspParams">An array of parameters used to filter, sort and select data in the table.</param>
	''' <remarks>
	''' This method is deprecated. Please use GetDataSet method instead.
	''' </remarks>
	Friend Shared Sub FillLike(dsDataSet As DataSet, ParamArray aspParams As SqlParameter())

		Dim sSQL As String
		Dim spParam As SqlParameter
		Dim aslFields As New List(Of String)

		Try

			sSQL = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

			' Create the filter expression from the given parameters
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
				End If

				' As in GetDataSetLike, only String values use LIKE, and the caller supplies the
				' wildcards.
				If TypeOf spParam.Value Is String Then
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aslFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next spParam

			If aslFields.Count > 0 Then
				sSQL &= " WHERE " & Join(aslFields.ToArray(), " AND ")
			End If

			Using cnConnection As New SqlConnection(g_strConnectionString)

				cnConnection.Open()

				Using cmdCommand As New SqlCommand(sSQL, cnConnection)

					cmdCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlDataAdapter(cmdCommand)

						daDataAdapter.Fill(dsDataSet, "tblBoat")

					End Using

				End Using

				cnConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsDbtblBoat.Fill: Error retrieving data from table ""tblBoat"": " _
					& ex.Message, ex)

		End Try

	End Sub

#End Region

End Class
