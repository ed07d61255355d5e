Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblEmployees

	''' <summary>
	''' Retrieves data from table "tblEmployees" into an ADO.NET DataTable.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDttblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intEmployeeID As Integer) As clsDttblEmployees
		'----------------------------------------------------------------------
		' Declare variables and objects.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' dtData is assigned only inside the Try, and any failure leaves through the Catch below,
		' so Return is reached only after Fill completes. The command gets no transaction. While
		' the connection holds a pending local transaction, SqlClient refuses to run it, so use
		' the GetDataRow overloads in that case.
		Dim dtData As clsDttblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			' Define SQL string and database command.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID ORDER BY " & BuildOrderBy(strOrderBy)

			' Instantiate a command object.
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				' The ID travels as a parameter and is never spliced into the SQL text.
				' AddWithValue infers SqlDbType.Int from the Integer argument.
				cmdData.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
				' Declare and instantiate a data adapter.
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data table, which would be clsDttblEmployees.
					dtData = New clsDttblEmployees

					' Fill clsDttblEmployees.
					daData.Fill(dtData)
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Rethrown unchanged so that a thread being aborted is not reported as a data error by
			' the general handler below.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try

		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dtData
	End Function
	''' <summary>
	''' Retrieves data from table "tblEmployees" into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables and type variables to objects.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Reads the whole table in one Fill. The table name passed to Fill decides which table in
		' the data set receives the rows. A table of that name is added if the data set lacks one.
		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------

		Try
			'----------------------------------------------------------
			' NOTE: This procedure retrieves all values from the table.
			'		In a production system, you want to retrieve only the 
			'		values you need. This will help improve the efficiency
			'		of your application.
			'----------------------------------------------------------
			' Define SQL string and database command.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			' Instantiate a command object.
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				' Declare and instantiate a data adapter.
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Keeps a thread abort from being wrapped as an ApplicationException.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves data from table "tblEmployees" into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables and type variables to objects.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' The sort text is checked by BuildOrderBy while the SQL string is built, so a bad key
		' throws before any query is sent. It reaches the caller wrapped by the Catch below.
		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------

		Try
			'----------------------------------------------------------
			' NOTE: This procedure retrieves all values from the table.
			'		In a production system, you want to retrieve only the 
			'		values you need. This will help improve the efficiency
			'		of your application.
			'----------------------------------------------------------
			' Define SQL string and database command.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] ORDER BY " & BuildOrderBy(strOrderBy)

			' Instantiate a command object.
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				' Declare and instantiate a data adapter.
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' A thread abort passes through unwrapped.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves all data values from table "tblEmployees"
	''' into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Holds one WHERE condition per parameter, in the order the parameters were passed.
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter

		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'--------------------------------------------------------------------------------
			' Define SQL string and database command.
			'--------------------------------------------------------------------------------
			salParams = New List(Of String)()
			' With no parameters this statement gets no WHERE clause and returns every row. That
			' is the same result as the overload that takes only a connection.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'--------------------------------------------------------------------------------
			' Add named parameters.
			'--------------------------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' This throw happens inside the Try, so the Catch below wraps it again. The
					' caller gets an ApplicationException with the method's prefix, and this text
					' appears both in that message and in the inner exception.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Add name to column name and parameter name to value.
				salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' Every condition must hold. Each column name is the parameter name with "@"
				' trimmed from both ends. So "@LastName" and "@State" give " WHERE [LastName] =
				' @LastName AND [State] = @State". A name that is not a column makes the server
				' reject the query. The caller's parameter objects themselves are then attached to
				' this command, and SqlClient lets a parameter belong to only one collection at a
				' time.
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If
			'--------------------------------------------------------------------------------
			' Instantiate a command object.
			'--------------------------------------------------------------------------------
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				'--------------------------------------------------------------------------------
				' Add any parameters.
				'--------------------------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'--------------------------------------------------------------------------------
				' Declare and instantiate a data adapter.
				'--------------------------------------------------------------------------------
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Lets a thread abort pass through without being wrapped.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves all data values from table "tblEmployees"
	''' into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Filters the same way as the unsorted overload: one equality per parameter, named after
		' its column, all joined with AND.
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter

		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'--------------------------------------------------------------------------------
			' Define SQL string and database command.
			'--------------------------------------------------------------------------------
			salParams = New List(Of String)()
			' With no parameters, every row is returned, still sorted.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'--------------------------------------------------------------------------------
			' Add named parameters.
			'--------------------------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' Raised inside the Try, so the caller receives it wrapped in a second
					' ApplicationException.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Add name to column name and parameter name to value.
				salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' Example: "@Country" gives " WHERE [Country] = @Country". Each added parameter
				' adds an AND condition.
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If

			' ORDER BY must come after WHERE. BuildOrderBy throws on an empty or unknown key, so
			' this overload always needs a valid sort order.
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)
			'--------------------------------------------------------------------------------
			' Instantiate a command object.
			'--------------------------------------------------------------------------------
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				'--------------------------------------------------------------------------------
				' Add any parameters.
				'--------------------------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'--------------------------------------------------------------------------------
				' Declare and instantiate a data adapter.
				'--------------------------------------------------------------------------------
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' A thread abort is not wrapped.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves data from table "tblEmployees" matching the
	''' filter provided into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' A string Value gets LIKE and every other Value gets "=". The choice follows the runtime
		' type of Value, not SqlDbType, so an NVarChar parameter holding DBNull.Value uses "=".
		' Under SQL's default null handling, that comparison matches no row.
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter

		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'------------------------------------------------------------
			' Define SQL string.
			'------------------------------------------------------------
			salParams = New List(Of String)()
			' Retrieve parameterized data.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'------------------------------------------------------------
			' Add named parameters.
			'------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' Wrapped again by the Catch below, like any other failure in this Try.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Is the parameter a string?
				If TypeOf spParam.Value Is String Then
					' Yes -- use LIKE.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
				Else
					' No -- use equals.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
				End If
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' Conditions are joined with AND. Example: "@LastName" set to "Sm%" and
				' "@EmployeeID" set to 5 give " WHERE [LastName] LIKE @LastName AND [EmployeeID] =
				' @EmployeeID". The caller supplies any wildcards. A literal %, _ or [ in the
				' search text is read as a pattern character.
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If

			'------------------------------------------------------------
			' Instantiate a command object.
			'------------------------------------------------------------
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				'------------------------------------------------------------
				' Add any parameters.
				'------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'------------------------------------------------------------
				' Declare and instantiate a data adapter.
				'------------------------------------------------------------
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					'------------------------------------------------------------
					' Instantiate a data set, which would be clsDstblEmployees.
					'------------------------------------------------------------
					dsData = New clsDstblEmployees

					'------------------------------------------------------------
					' Fill clsDstblEmployees using the table name "tblEmployees".
					'------------------------------------------------------------
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Lets a thread abort through unchanged.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves data from table "tblEmployees" matching the
	''' filter provided into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Uses the same rule as GetDataSetLike: strings compare with LIKE, other values with "=",
		' and all conditions are joined with AND.
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter

		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'------------------------------------------------------------
			' Define SQL string.
			'------------------------------------------------------------
			salParams = New List(Of String)()
			' Retrieve parameterized data.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'------------------------------------------------------------
			' Add named parameters.
			'------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' The caller sees this wrapped in the ApplicationException from the Catch
					' below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Is the parameter a string?
				If TypeOf spParam.Value Is String Then
					' Yes -- use LIKE.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
				Else
					' No -- use equals.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
				End If
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' Example: "@Suburb" set to "%Bay" gives " WHERE [Suburb] LIKE @Suburb", matching
				' suburbs that end in "Bay".
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If

			' Appended after the filter. An invalid sort key throws here, before the command is
			' created.
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)
			'------------------------------------------------------------
			' Instantiate a command object.
			'------------------------------------------------------------
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				'------------------------------------------------------------
				' Add any parameters.
				'------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'------------------------------------------------------------
				' Declare and instantiate a data adapter.
				'------------------------------------------------------------
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					'------------------------------------------------------------
					' Instantiate a data set, which would be clsDstblEmployees.
					'------------------------------------------------------------
					dsData = New clsDstblEmployees

					'------------------------------------------------------------
					' Fill clsDstblEmployees using the table name "tblEmployees".
					'------------------------------------------------------------
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' A thread abort passes through unwrapped.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves specific values for the primary key provided.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal intEmployeeID As Integer) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Returns the rows with this EmployeeID. When nothing matches, the result is an empty
		' table, not Nothing.
		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'----------------------------------------------------------
			' Define SQL string and database command.
			'----------------------------------------------------------
			' Retrieve parameterized data.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"

			' Instantiate a command object.
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				' The ID is sent as an Int parameter and is never concatenated into the SQL.
				cmdData.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
				' Declare and instantiate a data adapter.
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Keeps a thread abort out of the ApplicationException wrapping.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData

	End Function
	''' <summary>
	''' Retrieves specific values for the primary key provided.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intEmployeeID As Integer) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Filters by ID first, then orders by the checked sort text. An invalid sort key throws
		' before the query runs.
		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'----------------------------------------------------------
			' Define SQL string and database command.
			'----------------------------------------------------------
			' Retrieve parameterized data.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID ORDER BY " & BuildOrderBy(strOrderBy)

			' Instantiate a command object.
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				' Sent as an Int parameter.
				cmdData.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
				' Declare and instantiate a data adapter.
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' A thread abort is rethrown as is.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData

	End Function
	''' <summary>
	''' Retrieves data from table "tblEmployees" into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal intEmployeeID As Integer) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables and type variables to objects.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Runs the same query as GetDataSet(scConnection, intEmployeeID). No match gives an empty
		' table, not Nothing.
		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------

		Try
			' Define SQL string and database command.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"

			' Instantiate a command object.
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				' The ID is sent as a parameter, not as SQL text.
				cmdData.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
				' Declare and instantiate a data adapter.
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Lets a thread abort pass unwrapped.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetRecord: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves all data values from table "tblEmployees"
	''' into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Despite the name, every matching row is filled, not just one. With no parameters, that
		' is the whole table.
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter

		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'--------------------------------------------------------------------------------
			' Define SQL string and database command.
			'--------------------------------------------------------------------------------
			salParams = New List(Of String)()
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'--------------------------------------------------------------------------------
			' Add named parameters.
			'--------------------------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' Wrapped a second time by the Catch below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Add name to column name and parameter name to value.
				salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' Example: "@UserName" gives " WHERE [UserName] = @UserName". Several parameters
				' are joined with AND.
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If
			'--------------------------------------------------------------------------------
			' Instantiate a command object.
			'--------------------------------------------------------------------------------
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				'--------------------------------------------------------------------------------
				' Add any parameters.
				'--------------------------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'--------------------------------------------------------------------------------
				' Declare and instantiate a data adapter.
				'--------------------------------------------------------------------------------
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					' Instantiate a data set, which would be clsDstblEmployees.
					dsData = New clsDstblEmployees

					' Fill clsDstblEmployees using the table name "tblEmployees".
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' A thread abort is rethrown unchanged.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetRecord: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves data from table "tblEmployees" matching the
	''' filter provided into an ADO.NET DataSet.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <returns>clsDstblEmployees object.</returns>
	''' <remarks>
	''' </remarks>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblEmployees
		'----------------------------------------------------------------------
		' Declare variables.
		'----------------------------------------------------------------------
		Dim strSQL As String
		' Filters like GetDataSetLike and fills every matching row, so a pattern can return many
		' records.
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter

		Dim dsData As clsDstblEmployees
		'----------------------------------------------------------------------
		' NOTE: To run this procedure, you must have an opened connection,
		'		and pass in the active connection.
		'----------------------------------------------------------------------
		Try
			'------------------------------------------------------------
			' Define SQL string.
			'------------------------------------------------------------
			salParams = New List(Of String)()
			' Retrieve parameterized data.
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'------------------------------------------------------------
			' Add named parameters.
			'------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' Reaches the caller wrapped by the Catch below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Is the parameter a string?
				If TypeOf spParam.Value Is String Then
					' Yes -- use LIKE.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
				Else
					' No -- use equals.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
				End If
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' A string such as "J%" makes this a prefix search, while non-string values must
				' match exactly.
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If

			'------------------------------------------------------------
			' Instantiate a command object.
			'------------------------------------------------------------
			Using cmdData As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
				'------------------------------------------------------------
				' Add any parameters.
				'------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'------------------------------------------------------------
				' Declare and instantiate a data adapter.
				'------------------------------------------------------------
				Using daData As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdData)
					'------------------------------------------------------------
					' Instantiate a data set, which would be clsDstblEmployees.
					'------------------------------------------------------------
					dsData = New clsDstblEmployees

					'------------------------------------------------------------
					' Fill clsDstblEmployees using the table name "tblEmployees".
					'------------------------------------------------------------
					daData.Fill(dsData, "tblEmployees")
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Lets a thread abort through.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			Throw New ApplicationException("clsDbtblEmployees.GetRecord: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'----------------------------------------------------------------------
		' Return results to caller.
		'----------------------------------------------------------------------
		Return dsData
	End Function
	''' <summary>
	''' Retrieves first data row of table "tblEmployees"
	''' into an ADO.NET DataRow.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <param name="stTransaction">SQL Transaction object.</param>
	''' <returns>clsDrtblEmployees object or Nothing if no row is found.</returns>
	''' <remarks>
	''' Use this procedure if you instantiate a SQL Transaction before retrieving data using
	''' this data component.
	''' </remarks>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As clsDrtblEmployees
		' stTransaction must belong to scConnection. It may be Nothing only when the connection
		' has no pending local transaction. Both are SqlClient rules for running a command.
		Dim strSQL As String
		' Stays Nothing when the query returns no rows, so callers must test for Nothing.
		Dim drData As clsDrtblEmployees = Nothing

		' There is no WHERE and no ORDER BY, so the "first" row is whichever row the server
		' returns first, and SQL does not fix that. Fill still reads every row of the table, and
		' only Rows(0) is kept.
		Try
			'--------------------------------------------------------------------------------
			' Define select statement to retrieve all data from table "tblEmployees".
			'--------------------------------------------------------------------------------
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
			'--------------------------------------------------------------------------------
			' Instantiate a command object based on the select statement defined above and
			' the provided connection and transaction.
			'--------------------------------------------------------------------------------
			Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				'--------------------------------------------------------------------------------
				' Create a data adapter object and define the SqlCommand object for data retrieval.
				'--------------------------------------------------------------------------------
				Using daData As New SqlClient.SqlDataAdapter(cmdData)
					'--------------------------------------------------------------------------------
					' Create a data table.
					'--------------------------------------------------------------------------------
					Using dtData As New clsDttblEmployees
						'--------------------------------------------------------------------------------
						' Retrieve the data.
						'--------------------------------------------------------------------------------
						daData.Fill(dtData)
						'--------------------------------------------------------------------------------
						' Check to see if any rows to return.
						'--------------------------------------------------------------------------------
						If dtData.Rows.Count > 0 Then
							'--------------------------------------------------------------------------------
							' Assign the row retrieved to the return object variable.
							'--------------------------------------------------------------------------------
							drData = dtData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' A thread abort is rethrown without wrapping.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			'--------------------------------------------------------------
			Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'--------------------------------------------------------------
		' Return results to caller.
		'--------------------------------------------------------------
		Return drData
	End Function
	''' <summary>
	''' Retrieves first data row of table "tblEmployees" referenced by the provided parameters.
	''' into an ADO.NET DataRow.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <param name="stTransaction">SQL Transaction object.</param>
	''' <returns>clsDrtblEmployees object or Nothing if no row is found.</returns>
	''' <remarks>
	''' Use this procedure if you instantiate a SQL Transaction before retrieving data using
	''' this data component.
	''' </remarks>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblEmployees
		' The transaction rules are the same as in the overload above. Parameters filter by
		' AND-joined equality, and with none this behaves like that overload.
		Dim strSQL As String
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter
		' Returned as Nothing when no row matches.
		Dim drData As clsDrtblEmployees = Nothing

		' When several rows match, which one comes first is not fixed without ORDER BY. Fill reads
		' all the matches, and only the first is returned.
		Try
			'--------------------------------------------------------------------------------
			' Define select statement to retrieve data from table "tblEmployees".
			'--------------------------------------------------------------------------------
			salParams = New List(Of String)()
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'--------------------------------------------------------------------------------
			' Add named parameters.
			'--------------------------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' Raised inside the Try, so it arrives wrapped in a second
					' ApplicationException.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Add name to column name and parameter name to value.
				salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' Example: "@EmployeeID" gives " WHERE [EmployeeID] = @EmployeeID", and at most
				' the first matching row is returned.
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If
			'--------------------------------------------------------------------------------
			' Instantiate a command object based on the select statement defined above and
			' the provided connection and transaction.
			'--------------------------------------------------------------------------------
			Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				'--------------------------------------------------------------------------------
				' Add any parameters.
				'--------------------------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'--------------------------------------------------------------------------------
				' Create a data adapter object and define the SqlCommand object for data retrieval.
				'--------------------------------------------------------------------------------
				Using daData As New SqlClient.SqlDataAdapter(cmdData)
					'--------------------------------------------------------------------------------
					' Create a data table.
					'--------------------------------------------------------------------------------
					Using dtData As New clsDttblEmployees
						'--------------------------------------------------------------------------------
						' Retrieve the data requested by the provided parameters.
						'--------------------------------------------------------------------------------
						daData.Fill(dtData)
						'--------------------------------------------------------------------------------
						' Check to see if any rows to return.
						'--------------------------------------------------------------------------------
						If dtData.Rows.Count > 0 Then
							'--------------------------------------------------------------------------------
							' Assign the row retrieved to the return object variable.
							'--------------------------------------------------------------------------------
							drData = dtData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' Lets a thread abort pass unwrapped.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			'--------------------------------------------------------------
			Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'--------------------------------------------------------------
		' Return results to caller.
		'--------------------------------------------------------------
		Return drData
	End Function
	''' <summary>
	''' Retrieves first data row of table "tblEmployees" referenced by the provided parameters.
	''' into an ADO.NET DataRow.
	''' </summary>
	''' <param name="scConnection">SQL Connection</param>
	''' <param name="stTransaction">SQL Transaction object.</param>
	''' <returns>clsDrtblEmployees object or Nothing if no row is found.</returns>
	''' <remarks>
	''' Use this procedure if you instantiate a SQL Transaction before retrieving data using
	''' this data component.
	''' </remarks>
	Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblEmployees
		' Strings filter with LIKE and other values with "=". This uses the same transaction rules
		' as GetDataRow.
		Dim strSQL As String
		Dim salParams As List(Of String)
		Dim spParam As SqlParameter
		' Nothing when no row matches the filter.
		Dim drData As clsDrtblEmployees = Nothing

		' A pattern can match many rows, and only the first one the server returns is kept.
		' Without ORDER BY, which row that is is not fixed.
		Try
			'--------------------------------------------------------------------------------
			' Define select statement to retrieve data from table "tblEmployees".
			'--------------------------------------------------------------------------------
			salParams = New List(Of String)()
			strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

			'--------------------------------------------------------------------------------
			' Add named parameters.
			'--------------------------------------------------------------------------------
			For Each spParam In aspParams
				' Ensure parameter is named.
				If Not spParam.ParameterName.StartsWith("@") Then
					' The Catch below wraps this again, so the caller sees both messages.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Is the parameter a string?
				If TypeOf spParam.Value Is String Then
					' Yes -- use LIKE.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
				Else
					' No -- use equals.
					salParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
				End If
			Next

			' Add filter to SQL string.
			If salParams.Count > 0 Then
				' Example: "@FirstName" set to "A%" gives " WHERE [FirstName] LIKE @FirstName".
				strSQL &= " WHERE " & Join(salParams.ToArray(), " AND ")
			End If
			'--------------------------------------------------------------------------------
			' Instantiate a command object based on the select statement defined above and
			' the provided connection and transaction.
			'--------------------------------------------------------------------------------
			Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				'--------------------------------------------------------------------------------
				' Add any parameters.
				'--------------------------------------------------------------------------------
				cmdData.Parameters.AddRange(aspParams)
				'--------------------------------------------------------------------------------
				' Create a data adapter object and define the SqlCommand object for data retrieval.
				'--------------------------------------------------------------------------------
				Using daData As New SqlClient.SqlDataAdapter(cmdData)
					'--------------------------------------------------------------------------------
					' Create a data table.
					'--------------------------------------------------------------------------------
					Using dtData As New clsDttblEmployees
						'--------------------------------------------------------------------------------
						' Retrieve the data requested by the provided parameters.
						'--------------------------------------------------------------------------------
						daData.Fill(dtData)
						'--------------------------------------------------------------------------------
						' Check to see if any rows to return.
						'--------------------------------------------------------------------------------
						If dtData.Rows.Count > 0 Then
							'--------------------------------------------------------------------------------
							' Assign the row retrieved to the return object variable.
							'--------------------------------------------------------------------------------
							drData = dtData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
			' A thread abort is rethrown unchanged.
			Throw
		Catch Ex As Exception
			'--------------------------------------------------------------
			' Handle any exceptions here.
			'--------------------------------------------------------------
			Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & Ex.Message, Ex)
		End Try
		'--------------------------------------------------------------
		' Return results to caller.
		'--------------------------------------------------------------
		Return drData
	End Function

	''' <summary>
	''' Turns the caller's sort text into an ORDER BY list made only of known column names and ASC
	''' or DESC. The result is pasted into the SQL text rather than passed as a parameter, so only
	''' names from astrColumns and the two direction words ever reach the query. Example: "lastname
	''' desc, [tblEmployees].[FirstName]" becomes "[LastName] DESC, [FirstName]". A Nothing argument
	''' fails on Split. Every caller runs this inside its Try, so that failure reaches the caller as
	''' an ApplicationException.
	''' </summary>
	Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
		' A column left out of this list is refused as a sort key, even if the table has it.
		Dim astrColumns As String() = {"EmployeeID", "FirstName", "LastName", "Address", "Suburb", "Post_Code", "State", "Country", "DateOfBirth", "HomePhone", "WorkPhone", "MobilePhone", "Email", "UserName", "Password", "Master", "Logged", "SSMA_TimeStamp"}
		Dim salItems As New List(Of String)()

		' Each comma-separated item is one sort key. An empty string, a doubled comma or a
		' trailing comma gives an empty item, which the length check below rejects. So an empty
		' sort order always throws and never produces a bare ORDER BY.
		For Each strItem As String In strOrderBy.Split(","c)
			' Splits on spaces, tabs and line breaks and drops empty pieces, so "LastName   DESC"
			' and a tab-separated "LastName DESC" both give two parts.
			Dim astrParts As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			' One part is a column alone, and two parts are a column and a direction. A blank item
			' or three parts, such as "LastName DESC X", throws. The message quotes the whole sort
			' text, not just the bad item.
			If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
				Throw New ApplicationException("Invalid sort order: " & strOrderBy)
			End If

			Dim strColumn As String = astrParts(0)
			' Strips at most one table qualifier, matched without regard to case, so
			' "TBLEMPLOYEES.LastName" works. Any other prefix, such as a schema name, stays in
			' place and then fails the column lookup.
			For Each strPrefix As String In {"[tblEmployees].", "tblEmployees."}
				If strColumn.StartsWith(strPrefix, StringComparison.OrdinalIgnoreCase) Then
					strColumn = strColumn.Substring(strPrefix.Length)
					Exit For
				End If
			Next
			' Removes one pair of surrounding brackets, so "[Post_Code]" becomes "Post_Code". "[]"
			' becomes an empty name, which finds no match below.
			If strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If

			Dim strName As String = strColumn
			' The match ignores case. strMatch takes its spelling from astrColumns, so the emitted
			' name never carries the caller's own text: "post_code" is written as "[Post_Code]".
			Dim strMatch As String = Array.Find(astrColumns, Function(s) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
			' Nothing here means the name is not in the list. The message quotes the caller's
			' original part, including any prefix and brackets.
			If strMatch Is Nothing Then
				Throw New ApplicationException("Invalid sort column: " & astrParts(0))
			End If

			' An empty direction writes nothing, which leaves SQL Server's default ascending
			' order.
			Dim strDirection As String = String.Empty
			If astrParts.Length = 2 Then
				' Invariant upper-casing treats "desc" and "Desc" alike under any culture.
				strDirection = astrParts(1).ToUpperInvariant()
				If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
					Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
				End If
				' The leading space is added only after the check passes, giving "[LastName]
				' DESC".
				strDirection = " " & strDirection
			End If

			' Brackets are added around the canonical name even when the caller left them off.
			salItems.Add("[" & strMatch & "]" & strDirection)
		Next

		' Keys keep the caller's order, which sets sort priority: the first key sorts first and
		' later keys only break ties.
		Return String.Join(", ", salItems)
	End Function

End Class
