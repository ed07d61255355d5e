Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblSheets

#Region "Select Methods"

#Region "clsDstblSheets GetRecord(params SqlParameter[] aspParams)"

	''' <summary>
	''' Returns data from table "tblSheets" as clsDstblSheets (data set).
	''' </summary>
	''' <param name="aspParams">Optional parameter(s)</param>
	''' <returns>clsDstblSheets (data set)</returns>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default) [Format]</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0) [Primary/Auto]</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetRecord(ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblSheets
		' Opens its own connection from g_strConnectionString. Every other method here runs on
		' a connection the caller provides. With no parameters there is no WHERE and every row
		' of tblSheets comes back. Each parameter adds one exact-match test.
		Dim rv As clsDstblSheets
		Try
			' declarations
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			Dim strSelect As String = c_strSql
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				' Names are checked before any connection opens, so a malformed name fails
				' without a round trip. The ApplicationException thrown here is caught by the
				' handler below and wrapped again.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' The parameter name, with its "@" trimmed off, becomes the column name,
					' so "@SheetEmployeeID" yields "[SheetEmployeeID] = @SheetEmployeeID". A
					' name that is not a column of tblSheets passes this check and fails only
					' when SQL Server runs the command. If [SheetSnapshot] is a text column,
					' as the remarks list it, SQL Server refuses it with "=", so it cannot be
					' filtered by exact match.
					astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				' Conditions join with AND, so a row must satisfy every parameter. Two
				' parameters give "[A] = @A AND [B] = @B".
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' data adapter
			Using dbConnection As New SqlConnection(g_strConnectionString)
				dbConnection.Open()
				' The caller's parameters are attached to this command. A SqlParameter can sit
				' in only one parameter collection at a time, so callers pass instances that
				' are not already attached to another command.
				Using dbCommand As New SqlCommand(strSelect, dbConnection)
					' - create parameters
					dbCommand.Parameters.AddRange(aspParams)
					' - create data adapter
					Using dbAdapter As New SqlDataAdapter(dbCommand)
						' declaration
						rv = New clsDstblSheets
						' - fill dataset
						dbAdapter.Fill(rv, "tblSheets")
					End Using
				End Using
				' End Using also closes the connection, so when Fill throws and this line is
				' skipped, the connection is still released.
				dbConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			' The abort is rethrown unchanged so it keeps its type. Otherwise the general
			' handler below would wrap it in an ApplicationException.
			Throw
		Catch ex As Exception
			' Every other failure, including the missing "@" error above, is wrapped with the
			' method and table name. The original exception stays in InnerException.
			Throw New ApplicationException("clsDbtblSheets.GetRecord: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		' rv is always assigned when control reaches here, because every path that skips the
		' Fill ends in a Throw.
		Return rv
	End Function

	''' <summary>
	''' Returns data from table "tblSheets" as clsDstblSheets (data set) using LIKE.
	''' </summary>
	''' <param name="aspParams">Optional parameter(s)</param>
	''' <returns>clsDstblSheets (data set)</returns>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default) [Format]</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0) [Primary/Auto]</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblSheets
		' Same as GetRecord, with its own connection and the same "@" check and AND joining,
		' except that String values compare with LIKE.
		Dim rv As clsDstblSheets
		Try
			' declarations
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			Dim strSelect As String = c_strSql
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Only a String value gets LIKE. Numbers, dates, Nothing and DBNull.Value
					' fall through to "=". The caller supplies the wildcards. Without any,
					' LIKE compares almost like equality.
					If TypeOf spParam.Value Is String Then
						' For example, Value "A%" on "@SheetDailyStaff" gives
						' "[SheetDailyStaff] LIKE @SheetDailyStaff" and matches every staff
						' list starting with "A". Two patterns AND together, so a row must
						' match both.
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
					Else
						' With DBNull.Value this is "= NULL", which matches no row under SQL
						' Server's default ANSI_NULLS setting. An Int32 "@SheetID" still
						' matches exactly here.
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
					End If
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' data adapter
			Using dbConnection As New SqlConnection(g_strConnectionString)
				dbConnection.Open()
				' Same parameter rule as GetRecord: each SqlParameter must not already belong
				' to another command's collection.
				Using dbCommand As New SqlCommand(strSelect, dbConnection)
					' - create parameters
					dbCommand.Parameters.AddRange(aspParams)
					' - create data adapter
					Using dbAdapter As New SqlDataAdapter(dbCommand)
						' declaration
						rv = New clsDstblSheets
						' - fill dataset
						dbAdapter.Fill(rv, "tblSheets")
					End Using
				End Using
				dbConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetRecord: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function

#End Region '.GetRecord() As clsDstblSheets

#Region "clsDrtblSheets GetDataRow(SqlConnection scConnection)"

	''' <summary>
	''' Returns first matching row from table "tblSheets" as clsDrtblSheets (data row).
	''' </summary>
	''' <returns>clsDrtblSheets (data row)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrtblSheets
		' Runs on the caller's connection without opening it. SqlDataAdapter.Fill opens a
		' closed connection and closes it afterwards, and leaves an open one open. This is
		' what keeps the caller's connection state unchanged. With no WHERE and no ORDER BY,
		' the "first" row is whichever SQL Server returns first, and that can differ between
		' calls.
		Dim rv As clsDrtblSheets = Nothing
		Try
			' define strings/variables
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' define/populate data command
			Using dbCommand As New SqlCommand(c_strSql, scConnection)
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data table
					Using dtbTable As New clsDttblSheets
						' fill data table
						dbAdapter.Fill(dtbTable)
						' set data if any
						If (dtbTable.Rows.Count > 0) Then
							' Fill reads every row of the result even though only this one is
							' returned, so parameters should narrow the query. The cast holds
							' only if clsDttblSheets creates its rows as clsDrtblSheets. The
							' returned row still reports dtbTable as its Table.
							rv = CType(dtbTable.Rows(0), clsDrtblSheets)
						End If
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		' Nothing when no row was read, so callers check for Nothing before reading fields.
		Return rv
	End Function 'GetDataRow

#End Region

#Region "clsDrtblSheets GetDataRow(SqlConnection scConnection, params SqlParameter[] aspParams)"

	''' <summary>
	''' Returns first matching row from table "tblSheets" as clsDrtblSheets (data row).
	''' </summary>
	''' <returns>clsDrtblSheets (data row)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="aspParams">Optional parameter(s)</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblSheets
		' Same WHERE building as GetRecord, but on the caller's connection. Returns Nothing
		' when no row matches. When several rows match, it returns the first in an unspecified
		' order.
		Dim rv As clsDrtblSheets = Nothing
		Try
			' declarations
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			Dim strSelect As String = c_strSql
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' data adapter
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' - create parameters
				dbCommand.Parameters.AddRange(aspParams)
				' - create data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' - create data table
					Using dtbTable As New clsDttblSheets
						' - - fill dataset
						dbAdapter.Fill(dtbTable)
						' - - set data if any
						If (dtbTable.Rows.Count > 0) Then
							' Only the first of possibly several matching rows is returned,
							' and with no ORDER BY which one is not fixed.
							rv = CType(dtbTable.Rows(0), clsDrtblSheets)
						End If
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataRow

	''' <summary>
	''' Returns first matching row from table "tblSheets" as clsDrtblSheets (data row) using LIKE.
	''' </summary>
	''' <returns>clsDrtblSheets (data row)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="aspParams">Optional parameter(s)</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblSheets
		' LIKE variant of GetDataRow. A pattern such as "A%" often matches several rows, and
		' only one of them comes back.
		Dim rv As clsDrtblSheets = Nothing
		Try
			' declarations
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			Dim strSelect As String = c_strSql
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
					Else
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
					End If
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' data adapter
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' - create parameters
				dbCommand.Parameters.AddRange(aspParams)
				' - create data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' - create data table
					Using dtbTable As New clsDttblSheets
						' - - fill dataset
						dbAdapter.Fill(dtbTable)
						' - - set data if any
						If (dtbTable.Rows.Count > 0) Then
							' Without ORDER BY, which of several LIKE matches comes first is
							' up to SQL Server.
							rv = CType(dtbTable.Rows(0), clsDrtblSheets)
						End If
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataRowLike

#End Region '.GetDataRow() As clsDrtblSheets

#Region "clsDrtblSheets GetDataRow(SqlConnection scConnection, Int32 intSheetID)"

	''' <summary>
	''' Returns first matching row from table "tblSheets" as clsDrtblSheets (data row).
	''' </summary>
	''' <returns>clsDrtblSheets (data row)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="intSheetID">(integer)[Primary/Auto]</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection,
		ByVal intSheetID As Int32) As clsDrtblSheets
		' SheetID is the primary key, so at most one row matches. An ID with no row returns
		' Nothing rather than throwing.
		Dim rv As clsDrtblSheets = Nothing
		Try
			' define strings/variables
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"
			' define/populate data command
			Using dbCommand As New SqlCommand(c_strSql, scConnection)
				With dbCommand
					' AddWithValue infers SqlDbType.Int from the Int32 argument, which matches
					' the column's Int type.
					.Parameters.AddWithValue("@SheetID", intSheetID)
				End With
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data table
					Using dtbTable As New clsDttblSheets
						' fill data table
						dbAdapter.Fill(dtbTable)
						' set data if any
						If (dtbTable.Rows.Count > 0) Then
							rv = CType(dtbTable.Rows(0), clsDrtblSheets)
						End If
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataRow

#End Region '.GetDataRow() As clsDrtblSheets

#Region "clsDttblSheets GetDataTable(SqlConnection scConnection)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table).
	''' </summary>
	''' <returns>clsDttblSheets (data table)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttblSheets
		' Returns an empty table, never Nothing, when tblSheets has no rows.
		Dim rv As clsDttblSheets
		Try
			' define strings/variables
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' define/populate data command
			Using dbCommand As New SqlCommand(c_strSql, scConnection)
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data table
					rv = New clsDttblSheets
					' fill data table
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataTable

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDttblSheets GetDataTableSort(String strOrderBy, SqlConnection scConnection)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table).
	''' </summary>
	''' <param name="strOrderBy">ORDER BY data values (without ORDER BY clause included)</param>
	''' <returns>clsDttblSheets (data table)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDttblSheets
		' The order list is checked before the statement text exists, so a rejected list
		' throws before any command is created. It is concatenated because ORDER BY columns
		' cannot be passed as parameters.
		Dim rv As clsDttblSheets
		Try
			' check order by
			CheckOrderBy(strOrderBy)
			' define strings/variables
			Dim strSelect As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[SheetID]", strOrderBy)
			' define/populate data command
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data table
					rv = New clsDttblSheets
					' fill data table
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDttblSheets GetDataTable(SqlConnection scConnection, ParamArray aspParams() As SqlClient.SqlParameter)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table).
	''' </summary>
	''' <returns>clsDttblSheets (data table)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="aspParams">Optional parameter(s)</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblSheets
		' Exact-match conditions as in GetRecord. When nothing matches, the result is an empty
		' table rather than Nothing.
		Dim rv As clsDttblSheets
		Try
			' define strings/variables
			Dim strSelect As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' data adapter
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' - create parameters
				dbCommand.Parameters.AddRange(aspParams)
				' - create data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' - create data table
					rv = New clsDttblSheets
					' - - fill dataset
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDttblSheets GetDataTableSort(String strOrderBy, SqlConnection scConnection, ParamArray aspParams() As SqlClient.SqlParameter)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table).
	''' </summary>
	''' <param name="strOrderBy">ORDER BY data values (without ORDER BY clause included)</param>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="aspParams">Optional parameter(s)</param>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblSheets
		' Same conditions as GetDataTable with parameters, plus a checked ORDER BY list
		' appended after the WHERE clause.
		Dim rv As clsDttblSheets
		Try
			' define strings/variables
			Dim strSelect As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' - order by
			CheckOrderBy(strOrderBy)
			' CheckOrderBy runs after the conditions are built, so a bad parameter name is
			' reported before a bad order list. The list must be checked because it goes into
			' the SQL text as is and cannot be a parameter. For example, strOrderBy
			' "[SheetDate] DESC" with "@SheetEmployeeID" gives "... WHERE [SheetEmployeeID] =
			' @SheetEmployeeID ORDER BY [SheetDate] DESC".
			strSelect &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[SheetID]", strOrderBy)
			' data adapter
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' - create parameters
				dbCommand.Parameters.AddRange(aspParams)
				' - create data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' - create data table
					rv = New clsDttblSheets
					' - - fill dataset
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDttblSheets GetDataTableLike(SqlConnection scConnection, ParamArray aspParams() As SqlClient.SqlParameter)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table) using LIKE.
	''' </summary>
	''' <returns>clsDttblSheets (data table)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="aspParams">Optional parameter(s)</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection,
		ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblSheets
		' LIKE for String values and "=" for everything else. An empty table is returned when
		' nothing matches.
		Dim rv As clsDttblSheets
		Try
			' define strings/variables
			Dim strSelect As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
					Else
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
					End If
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' data adapter
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' - create parameters
				dbCommand.Parameters.AddRange(aspParams)
				' - create data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' - create data table
					rv = New clsDttblSheets
					' - - fill dataset
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataTableLike

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDttblSheets GetDataTableLikeSort(String strOrderBy, SqlConnection scConnection, ParamArray aspParams() As SqlClient.SqlParameter)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table) using LIKE.
	''' </summary>
	''' <param name="strOrderBy">ORDER BY data values (without ORDER BY clause included)</param>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="aspParams">Optional parameter(s)</param>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblSheets
		' Combines the LIKE conditions of GetDataTableLike with a checked ORDER BY list. The
		' list is validated only after every parameter name passes.
		Dim rv As clsDttblSheets
		Try
			' define strings/variables
			Dim strSelect As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' conditions
			Dim astrConditions As New List(Of String)
			' - check parameters for condition SQL
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
					Else
						astrConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
					End If
				End If
			Next
			' - check conditions
			If astrConditions.Count > 0 Then
				strSelect &= " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If
			' - order by
			CheckOrderBy(strOrderBy)
			' Order is checked after the LIKE and "=" conditions are built. The list is
			' appended as text, so only what CheckOrderBy lets through reaches SQL Server.
			strSelect &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[SheetID]", strOrderBy)
			' data adapter
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' - create parameters
				dbCommand.Parameters.AddRange(aspParams)
				' - create data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' - create data table
					rv = New clsDttblSheets
					' - - fill dataset
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDttblSheets GetDataTable(SqlConnection scConnection, int intSheetID)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table).
	''' </summary>
	''' <returns>clsDttblSheets (data table)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="intSheetID">(integer)[Primary/Auto]</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
		ByVal intSheetID As Int32) As clsDttblSheets
		' At most one row, because SheetID is the primary key. An unknown ID gives an empty
		' table, not Nothing.
		Dim rv As clsDttblSheets
		Try
			' define strings/variables
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"
			' define/populate data command
			Using dbCommand As New SqlCommand(c_strSql, scConnection)
				' define/populate parameters
				With dbCommand
					.Parameters.AddWithValue("@SheetID", intSheetID)
				End With
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data table
					rv = New clsDttblSheets
					' fill data table
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataTable

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDttblSheets GetDataTableSort(String strOrderBy, SqlConnection scConnection, int intSheetID)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDttblSheets (data table).
	''' </summary>
	''' <param name="strOrderBy">ORDER BY data values (without ORDER BY clause included)</param>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <param name="intSheetID">(integer)[Primary/Auto]</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
		ByVal scConnection As SqlConnection,
		ByVal intSheetID As Int32) As clsDttblSheets
		' The result has at most one row. The order list is still checked, and an unknown
		' column in it still fails when the command runs.
		Dim rv As clsDttblSheets
		Try
			' check order by
			CheckOrderBy(strOrderBy)
			' define strings/variables
			Dim strSelect As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[SheetID]", strOrderBy)
			' define/populate data command
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' define/populate parameters
				With dbCommand
					' Typed as Int from the Int32 argument. The ORDER BY text follows this
					' parameter in the statement.
					.Parameters.AddWithValue("@SheetID", intSheetID)
				End With
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data table
					rv = New clsDttblSheets
					' fill data table
					dbAdapter.Fill(rv)
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataTable

#End Region '.GetDataTable() As clsDttblSheets

#Region "clsDstblSheets GetDataSet(SqlConnection scConnection)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDstblSheets (data set).
	''' </summary>
	''' <returns>clsDstblSheets (data set)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	''' <remarks>
	''' Optional field information:
	''' <list type="table">
	''' <listheader>
	''' <term>Field (DB Type, Size, Default)</term>
	''' <description>Description</description>
	''' </listheader>
	''' <item>
	''' <term>[SheetID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetDate] (DateTime, 8, getdate())</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetEmployeeID] (Int, 4, 0)</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SheetSnapshot] (Text, 2147483647, )</term>
	''' <description>This is xml</description>
	''' </item>
	''' <item>
	''' <term>[SheetDailyStaff] (NVarChar, 400, )</term>
	''' <description></description>
	''' </item>
	''' <item>
	''' <term>[SSMA_TimeStamp] (Timestamp, 8, )</term>
	''' <description></description>
	''' </item>
	''' </list>
	''' </remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstblSheets
		' Filling with the name "tblSheets" puts the rows into the typed table of that name in
		' clsDstblSheets. A different name would add a separate, untyped table instead.
		Dim rv As clsDstblSheets
		Try
			' define strings/variables
			Const c_strSql As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
			' define/populate data command
			Using dbCommand As New SqlCommand(c_strSql, scConnection)
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data set
					rv = New clsDstblSheets
					' fill data set
					dbAdapter.Fill(rv, "tblSheets")
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataSet

#End Region '.GetDataSet() As clsDstblSheets

#Region "clsDstblSheets GetDataSetSort(String strOrderBy, SqlConnection scConnection)"

	''' <summary>
	''' Returns all matching rows from table "tblSheets" as clsDstblSheets (data set).
	''' </summary>
	''' <param name="strOrderBy">ORDER BY data values (without ORDER BY clause included)</param>
	''' <returns>clsDstblSheets (data set)</returns>
	''' <param name="scConnection">Existing SqlConnection. Connection state is not changed.</param>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
		ByVal scConnection As SqlConnection) As clsDstblSheets
		' The order list is checked before it is concatenated into the statement. Rows land in
		' the typed "tblSheets" table in that order.
		Dim rv As clsDstblSheets
		Try
			' check order by
			CheckOrderBy(strOrderBy)
			' define strings/variables
			Dim strSelect As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[SheetID]", strOrderBy)
			' define/populate data command
			Using dbCommand As New SqlCommand(strSelect, scConnection)
				' define/populate data adapter
				Using dbAdapter As New SqlDataAdapter(dbCommand)
					' define/populate data set
					rv = New clsDstblSheets
					' fill data set
					dbAdapter.Fill(rv, "tblSheets")
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
		End Try
		Return rv
	End Function 'GetDataSetSort

#End Region '.GetDataSet() As clsDstblSheets

#Region "CheckOrderBy(String strOrderBy)"

	''' <summary>
	''' Allows only column names, brackets, dots, commas and white space (ASC/DESC included) in an ORDER BY list.
	''' </summary>
	''' <param name="strOrderBy">ORDER BY data values (without ORDER BY clause included)</param>
	Private Shared Sub CheckOrderBy(ByVal strOrderBy As String)
		' Allows a comma-separated list of column names, plain or in brackets and optionally
		' dotted, each optionally followed by ASC or DESC. "[SheetDate] DESC, SheetID" passes,
		' and "SheetDate-1" fails on "-". Nothing is treated as an empty
		' string because Regex.IsMatch throws on a null input. An empty or all-space list
		' passes, and the callers then sort by [SheetID]. Column names are not checked here, so an unknown column also fails
		' only at execution.
		If Not Regex.IsMatch(If(strOrderBy, String.Empty), g_strOrderByPattern) Then
			' Raised inside each caller's Try block, so callers receive it as the
			' InnerException of that method's own ApplicationException.
			Throw New ApplicationException("Invalid ORDER BY list: " & strOrderBy)
		End If
	End Sub

#End Region '.CheckOrderBy()

#End Region 'Select Methods

End Class 'clsDbtblSheets
