#Region "Option Statements"

Option Explicit On
Option Strict On

#End Region

#Region "Imports Statements"

Imports System.Data.SqlClient

#End Region

Partial Friend NotInheritable Class clsDbtblBin

#Region "Methods"

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object filled with all records from the table "tblBin". Implements sorting by column(s).
	''' </summary>
	''' <param name="strOrderBy">The order in which the data will be sorted e.g. "columnName1 DESC, columnName2 ASC". 
	'''		Can be set to Nothing for no ordering.</param>
	''' <param name="aspParams">The parameters passed
	'''		into the WHERE clause - if these contain any string values, use the LIKE rather than = comparison. Parameter names must match the
	'''    	actual column names (include the leading @).</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object filled with all records from the table "tblBin".</returns>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin

		' Builds a SELECT over tblBin with one equality test per parameter, appends any ORDER BY,
		' and fills a new clsDstblBin. With no parameters no WHERE is added and every row is
		' returned.
		Dim strSql As String
		Dim asWhere As List(Of String)
		Dim spSearch As SqlParameter

		Try

			'Initialise variables

			asWhere = New List(Of String)
			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Parameters
			For Each spSearch In aspParams
				' This check runs before any connection is opened, so a misnamed parameter costs
				' no database round trip. The exception is caught below and re-thrown wrapped in
				' an ApplicationException.
				If Not spSearch.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSearch.ParameterName)
				' The column name is the parameter name with '@' trimmed from both ends, e.g.
				' "@BinBoatID" gives "[BinBoatID] = @BinBoatID", so each name must be a real
				' column of tblBin. This overload always uses =, even for string values.
				asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spSearch.ParameterName)
			Next 'For Each spSearch In aspParams
			' Conditions are joined with AND, so a row must match every parameter, e.g. "... WHERE
			' [BinBoatID] = @BinBoatID AND [BinMark] = @BinMark". The ORDER BY must follow this
			' WHERE. strOrderBy is appended as SQL text, not as a parameter, and Nothing or ""
			' adds no ORDER BY.
			If asWhere.Count > 0 Then strSql &= " WHERE " & Join(asWhere.ToArray(), " AND ")

			'Implement sorting
			If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				' The connection is built from g_strConnectionString and lives only for this call.
				scConnection.Open()

				' The caller's own SqlParameter objects are added to this command. A SqlParameter
				' already held by another command's collection is rejected, so each call needs
				' parameters that are not attached elsewhere.
				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' A new dataset is created on every call, so callers never share results.
						GetDataSetSort = New clsDstblBin
						' Rows go into the dataset table named "tblBin". If the dataset had no
						' table of that name, Fill would add a new one instead.
						sdaAdapter.Fill(CType(GetDataSetSort, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				' On an exception this line is skipped, but leaving the Using block still closes
				' the connection.
				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			' A ThreadAbortException is passed on unchanged rather than wrapped like other errors.
			Throw

		Catch ex As Exception
			' Every other failure, including the '@' check above, reaches the caller as an
			' ApplicationException with the original exception as InnerException.
			Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataSetSort

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object filled with from records from the table "tblBin" based on any number of search parameters.
	''' </summary>
	''' <param name="aspParams">The parameters passed
	'''		into the WHERE clause - if these contain any string values, use the LIKE rather than = comparison. Parameter names must match the
	'''    	actual column names (include the leading @).</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object filled with from records from the table "tblBin".</returns>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin

		' Same query shape as GetDataSetSort, but without sorting, and string values are matched
		' with LIKE.
		Dim strSql As String
		Dim asWhere As List(Of String)
		Dim spSearch As SqlParameter

		Try

			'Initialise variables

			asWhere = New List(Of String)
			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Parameters
			For Each spSearch In aspParams
				If Not spSearch.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSearch.ParameterName)
				' The choice follows the runtime type of Value, not SqlDbType. A String value
				' gives LIKE, so "%" and "_" inside it act as wildcards; "A%" for BinMark matches
				' any mark starting with A. A value of any other type, or Nothing, gives =.
				If TypeOf (spSearch.Value) Is String Then
					'Allow wildcards in the string-based search parameters
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spSearch.ParameterName)
				Else
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spSearch.ParameterName)
				End If 'If TypeOf(spSearch.Value) Is String Then
			Next 'For Each spSearch In aspParams
			' A mixed example gives "[BinBoatID] = @BinBoatID AND [BinMark] LIKE @BinMark". No
			' parameters means no WHERE and the whole table.
			If asWhere.Count > 0 Then strSql &= " WHERE " & Join(asWhere.ToArray(), " AND ")

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetLike = New clsDstblBin
						sdaAdapter.Fill(CType(GetDataSetLike, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataSetLike

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object filled with from records from the table "tblBin" based on any number of search parameters.
	'''     Implements sorting by column(s).
	''' </summary>
	''' <param name="strOrderBy">The order in which the data will be sorted e.g. "columnName1 DESC, columnName2 ASC". 
	'''		Can be set to Nothing for no ordering.</param>
	''' <param name="aspParams">The parameters passed
	'''		into the WHERE clause - if these contain any string values, use the LIKE rather than = comparison. Parameter names must match the
	'''    	actual column names (include the leading @).</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object filled with from records from the table "tblBin".</returns>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin

		' Combines the LIKE and = rules of GetDataSetLike with the optional ORDER BY of
		' GetDataSetSort.
		Dim strSql As String
		Dim asWhere As List(Of String)
		Dim spSearch As SqlParameter

		Try

			'Initialise variables

			asWhere = New List(Of String)
			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Parameters
			For Each spSearch In aspParams
				If Not spSearch.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSearch.ParameterName)
				If TypeOf (spSearch.Value) Is String Then
					'Allow wildcards in the string-based search parameters
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spSearch.ParameterName)
				Else
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spSearch.ParameterName)
				End If 'If TypeOf(spSearch.Value) Is String Then
			Next 'For Each spSearch In aspParams
			' The ORDER BY text is appended after this WHERE as raw SQL. Nothing or "" leaves the
			' row order to the server.
			If asWhere.Count > 0 Then strSql &= " WHERE " & Join(asWhere.ToArray(), " AND ")

			'Implement sorting
			If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetLikeSort = New clsDstblBin
						sdaAdapter.Fill(CType(GetDataSetLikeSort, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataSetLikeSort

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object filled with with the record from the table "tblBin" with the given Primary Keys.
	''' </summary>
	''' <param name="intBinID">.</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object filled with with the record from the table "tblBin" with the given Primary Keys.</returns>
	Friend Shared Function GetDataSet(ByVal intBinID As Integer) As clsDstblBin

		' Fetches the rows whose BinID equals intBinID into a new clsDstblBin. An unmatched ID
		' gives a dataset with no rows, not Nothing.
		Dim strSql As String

		Try

			'Initialise variables

			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddWithValue("@BinID", intBinID)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSet = New clsDstblBin
						sdaAdapter.Fill(CType(GetDataSet, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataSet

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object filled with with the record from the table "tblBin" with the given Primary Keys.
	'''     Implements sorting by column(s).
	''' </summary>
	''' <param name="strOrderBy">The order in which the data will be sorted e.g. "columnName1 DESC, columnName2 ASC". 
	'''		Can be set to Nothing for no ordering.</param>
	''' <param name="intBinID">.</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object filled with with the record from the table "tblBin" with the given Primary Keys.</returns>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intBinID As Integer) As clsDstblBin

		' Same as GetDataSet(Integer), with an optional ORDER BY appended after the BinID filter.
		' A call with the order text followed by a single Integer binds to this overload rather
		' than to the ParamArray one.
		Dim strSql As String

		Try

			'Initialise variables

			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"

			'Implement sorting
			If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddWithValue("@BinID", intBinID)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetSort = New clsDstblBin
						sdaAdapter.Fill(CType(GetDataSetSort, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataSetSort

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object containing a single record from the table "tblBin" with the given Primary Keys.
	''' </summary>
	''' <param name="intBinID">.</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object containing a single record from the table "tblBin" with the given Primary Keys.</returns>
	Friend Shared Function GetRecord(ByVal intBinID As Integer) As clsDstblBin

		' Runs the same query as GetDataSet(Integer). An unmatched ID gives a dataset with no rows
		' rather than Nothing.
		Dim strSql As String

		Try

			'Initialise variables

			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddWithValue("@BinID", intBinID)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetRecord = New clsDstblBin
						sdaAdapter.Fill(CType(GetRecord, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetRecord

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object containing the records from the table "tblBin" for the given search parameters.
	''' </summary>
	''' <param name="aspParams">The parameters passed
	'''		into the WHERE clause - if these contain any string values, use the LIKE rather than = comparison. Parameter names must match the
	'''    	actual column names (include the leading @).</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object containing the records from the table "tblBin" for the given search parameters.</returns>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin

		' Returns every row that matches all parameters by =, and every row of tblBin when no
		' parameters are given.
		Dim strSql As String
		Dim asWhere As List(Of String)
		Dim spSearch As SqlParameter

		Try

			'Initialise variables

			asWhere = New List(Of String)
			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Parameters
			For Each spSearch In aspParams
				If Not spSearch.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSearch.ParameterName)
				asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spSearch.ParameterName)
			Next 'For Each spSearch In aspParams
			If asWhere.Count > 0 Then strSql &= " WHERE " & Join(asWhere.ToArray(), " AND ")

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetRecord = New clsDstblBin
						sdaAdapter.Fill(CType(GetRecord, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetRecord

	''' <summary>
	''' Retrieves a <see cref="clsDstblBin">clsDstblBin</see> object containing records from the table "tblBin" for the given search parameters.
	''' </summary>
	''' <param name="aspParams">The parameters passed
	'''		into the WHERE clause - if these contain any string values, use the LIKE rather than = comparison. Parameter names must match the
	'''    	actual column names (include the leading @).</param>
	''' <returns>A <see cref="clsDstblBin">clsDstblBin</see> object containing the records from the table "tblBin" for the given search parameters.</returns>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblBin

		' Uses the same LIKE and = rules as GetDataSetLike, and all matching rows are returned.
		Dim strSql As String
		Dim asWhere As List(Of String)
		Dim spSearch As SqlParameter

		Try

			'Initialise variables

			asWhere = New List(Of String)
			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Parameters
			For Each spSearch In aspParams
				If Not spSearch.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSearch.ParameterName)
				If TypeOf (spSearch.Value) Is String Then
					'Allow wildcards in the string-based search parameters
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spSearch.ParameterName)
				Else
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spSearch.ParameterName)
				End If 'If TypeOf(spSearch.Value) Is String Then
			Next 'For Each spSearch In aspParams
			If asWhere.Count > 0 Then strSql &= " WHERE " & Join(asWhere.ToArray(), " AND ")

			'Set up connection and command
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSql, scConnection)

					'Add parameters
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetRecordLike = New clsDstblBin
						sdaAdapter.Fill(CType(GetRecordLike, DataSet), "tblBin")
					End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

				End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

				scConnection.Close()
			End Using 'Using scConnection As New SqlConnection(g_strConnectionString)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetRecord: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetRecordLike

	''' <summary>
	''' Retrieves a <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing the first record from the table "tblBin".
	''' </summary>
	''' <param name="scConnection">The <see cref="SqlConnection">SqlConnection</see> to use when fetching the data.</param>
	''' <returns>A <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing the first record from the table "tblBin".</returns>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrtblBin

		' Uses the caller's connection and never opens or closes it itself. SqlDataAdapter.Fill
		' opens a closed connection and closes it again afterwards, and leaves an already open one
		' open.
		Dim strSql As String

		'Declare default values
		GetDataRow = Nothing
		' The Nothing assigned above is what the caller gets when no row comes back.
		Try

			'Initialise variables

			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Set up the command
			Using scCommand As New SqlCommand(strSql, scConnection)

				' The whole table is read and only Rows(0) is kept. With no ORDER BY, which row
				' comes first is up to the server.
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using clsDataTable As New clsDttblBin
						sdaAdapter.Fill(clsDataTable)

						'If there is at least one record
						If clsDataTable.Rows.Count > 0 Then GetDataRow = CType(clsDataTable.Rows(0), clsDbtblBin.clsDrtblBin)
					End Using 'Using clsDataTable As New clsDttblBin
				End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

			End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataRow

	''' <summary>
	''' Retrieves a <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing the first record from the table "tblBin" based on the given
	'''     search conditions.
	''' </summary>
	''' <param name="scConnection">The <see cref="SqlConnection">SqlConnection</see> to use when fetching the data.</param>
	''' <param name="aspParams">The parameters passed
	'''		into the WHERE clause - if these contain any string values, use the LIKE rather than = comparison. Parameter names must match the
	'''    	actual column names (include the leading @).</param>
	''' <returns>A <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing the first record from the table "tblBin".</returns>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBin

		' Returns the first row that matches all parameters by =, or Nothing when none match. The
		' connection is left in the state the caller supplied it in.
		Dim strSql As String
		Dim asWhere As List(Of String)
		Dim spSearch As SqlParameter

		'Declare default values
		GetDataRow = Nothing
		Try

			'Initialise variables

			asWhere = New List(Of String)
			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Parameters
			For Each spSearch In aspParams
				If Not spSearch.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSearch.ParameterName)
				asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spSearch.ParameterName)
			Next 'For Each spSearch In aspParams
			If asWhere.Count > 0 Then strSql &= " WHERE " & Join(asWhere.ToArray(), " AND ")

			'Set up the command
			Using scCommand As New SqlCommand(strSql, scConnection)

				'Add parameters
				scCommand.Parameters.AddRange(aspParams)

				' Only Rows(0) is kept. With no ORDER BY, several matches come back in no defined
				' order.
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using clsDataTable As New clsDttblBin
						sdaAdapter.Fill(clsDataTable)

						'If there is at least one record
						If clsDataTable.Rows.Count > 0 Then GetDataRow = CType(clsDataTable.Rows(0), clsDbtblBin.clsDrtblBin)
					End Using 'Using clsDataTable As New clsDttblBin
				End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

			End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataRow

	''' <summary>
	''' Retrieves a <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing the first record from the table "tblBin" based on the given
	'''     search conditions.
	''' </summary>
	''' <param name="scConnection">The <see cref="SqlConnection">SqlConnection</see> to use when fetching the data.</param>
	''' <param name="aspParams">The parameters passed
	'''		into the WHERE clause - if these contain any string values, use the LIKE rather than = comparison. Parameter names must match the
	'''    	actual column names (include the leading @).</param>
	''' <returns>A <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing the first record from the table "tblBin".</returns>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBin

		' Works like GetDataRow with parameters, but string values use LIKE. A wildcard value can
		' therefore match many rows, of which only one is returned.
		Dim strSql As String
		Dim asWhere As List(Of String)
		Dim spSearch As SqlParameter

		'Declare default values
		GetDataRowLike = Nothing
		Try

			'Initialise variables

			asWhere = New List(Of String)
			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Parameters
			For Each spSearch In aspParams
				If Not spSearch.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSearch.ParameterName)
				If TypeOf (spSearch.Value) Is String Then
					'Allow wildcards in the string-based search parameters
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spSearch.ParameterName)
				Else
					asWhere.Add("[" & spSearch.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spSearch.ParameterName)
				End If 'If TypeOf(spSearch.Value) Is String Then
			Next 'For Each spSearch In aspParams
			If asWhere.Count > 0 Then strSql &= " WHERE " & Join(asWhere.ToArray(), " AND ")

			'Set up the command
			Using scCommand As New SqlCommand(strSql, scConnection)

				'Add parameters
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using clsDataTable As New clsDttblBin
						sdaAdapter.Fill(clsDataTable)

						'If there is at least one record
						If clsDataTable.Rows.Count > 0 Then GetDataRowLike = CType(clsDataTable.Rows(0), clsDbtblBin.clsDrtblBin)
					End Using 'Using clsDataTable As New clsDttblBin
				End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

			End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataRowLike

	''' <summary>
	''' Retrieves a <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing a single record from the table "tblBin" with the given Primary Keys.
	''' </summary>
	''' <param name="scConnection">The <see cref="SqlConnection">SqlConnection</see> to use when fetching the data.</param>
	''' <param name="intBinID">.</param>
	''' <returns>A <see cref="clsDbtblBin.clsDrtblBin">clsDrtblBin</see> object containing a single record from the table "tblBin" with the given Primary Keys.</returns>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal intBinID As Integer) As clsDrtblBin

		' Returns the row with BinID equal to intBinID, or Nothing if there is none, using the
		' caller's connection as supplied.
		Dim strSql As String

		'Declare default values
		GetDataRow = Nothing
		Try

			'Initialise variables

			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"

			'Set up the command
			Using scCommand As New SqlCommand(strSql, scConnection)

				'Add parameters
				scCommand.Parameters.AddWithValue("@BinID", intBinID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using clsDataTable As New clsDttblBin
						sdaAdapter.Fill(clsDataTable)

						'If there is at least one record
						If clsDataTable.Rows.Count > 0 Then GetDataRow = CType(clsDataTable.Rows(0), clsDbtblBin.clsDrtblBin)
					End Using 'Using clsDataTable As New clsDttblBin
				End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

			End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataRow

	''' <summary>
	''' Retrieves a <see cref="clsDbtblBin.clsDttblBin">clsDttblBin</see> object filled with data from the table "tblBin".
	''' </summary>
	''' <param name="scConnection">The <see cref="SqlConnection">SqlConnection</see> to use when fetching the data.</param>
	''' <returns>A <see cref="clsDbtblBin.clsDttblBin">clsDttblBin</see> object filled with data from the table "tblBin".</returns>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttblBin

		' Reads all of tblBin into a new typed table on the caller's connection. An empty table
		' still yields a table object with no rows, not Nothing.
		Dim strSql As String

		Try

			'Initialise variables

			strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

			'Set up the command
			Using scCommand As New SqlCommand(strSql, scConnection)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New clsDttblBin
					sdaAdapter.Fill(GetDataTable)
				End Using 'Using sdaAdapter As New SqlDataAdapter(scCommand)

			End Using 'Using scCommand As New SqlCommand(strSql, scConnection)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

		End Try 'Try

	End Function 'GetDataTable

#End Region

End Class 'clsDbtblBin
