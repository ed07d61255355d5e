Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblPallets

#Region "Methods"
	''' <summary>
	''' Returns a populated Data Table of type <see cref = "clsDttblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "strOrderBy">Order By representing the sort fields and sort direction for the resultant datatable.</param>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "aspParams">Array of SqlParameter objects corresponding to the parameters in the where clause.</param>
	''' <returns> Populated  <see cref = "clsDttblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' 
	''' NOTE: The overload of the <c >GetDataTable</c> function that 
	''' takes a <c >SqlParameter</c> array as input is given illustrating GetDataTable calls and code within the method. 
	''' When using this overload or either of the GetDataTable overloads taking a SqlCommandBuilder 
	''' the development must supply the code as per this example.
	''' 
	''' In this example, the parameter value for the PalletID where clause 
	''' parameter will be a exact match to the value because the parameter value  
	''' is not string type. If the parameter type was string type, then the 
	''' SQL "LIKE" syntax is used and wildcards may be used in the parameter value. 
	''' </remarks>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
                                       ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDttblPallets
		' Builds the WHERE clause from the parameter names, pattern-matching string values, then
		' sorts by strOrderBy. Passing Nothing explicitly instead of an empty ParamArray makes the
		' loop throw, and that is wrapped like any other failure.
		Try
			Dim strSQL As String
			Dim lstCriteria As New Generic.List(Of String)
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			For Each spParam As SqlParameter In aspParams
				' This check runs before any SQL is sent. Its ApplicationException is caught below
				' and wrapped again, so the caller sees this text after the "Error retrieving
				' data" prefix, with the original kept as InnerException.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' The choice between LIKE and = follows the runtime type of Value, not its
				' SqlDbType. Only a String value gets LIKE, so % and _ act as wildcards and a
				' string without them matches as equality. Nothing, DBNull and every other type
				' get =.
				If TypeOf spParam.Value Is String Then
					' Trim strips '@' from both ends, so the parameter name minus '@' must be a
					' tblPallets column. For example, "@PalletStatus" with value "Open%" becomes
					' "[PalletStatus] LIKE @PalletStatus".
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If lstCriteria.Count > 0 Then
				' With @PalletStatus = "Open%" and @PalletDestinationID = 3, the clause reads "
				' WHERE [PalletStatus] LIKE @PalletStatus AND [PalletDestinationID] =
				' @PalletDestinationID". With no parameters, no WHERE is added and every row is
				' returned.
				strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
			End If
			' strOrderBy is appended verbatim and must be a non-empty list of columns from the
			' select, such as "[PalletDate] DESC, [PalletTime] DESC". An empty or Nothing value
			' leaves a bare ORDER BY, which SQL Server rejects and which surfaces as the wrapped
			' ApplicationException.
			strSQL = strSQL + " ORDER BY " + strOrderBy
			' scConnection belongs to the caller and is neither opened nor closed here. When
			' stTransaction is given, the connection must already be open. When the connection has
			' a pending transaction, stTransaction must be that transaction or SqlClient refuses
			' to run the command.
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' AddRange attaches the caller's own SqlParameter objects to this command.
				' SqlClient rejects a parameter that already belongs to another command's
				' collection, so callers should build fresh parameters for each call.
				cmdSelect.Parameters.AddRange(aspParams)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataTableLikeSort = New clsDttblPallets()
					' Fill maps the result onto the typed table by column name, so the select list
					' has to match clsDttblPallets. A column the table lacks is added as an
					' untyped column under the adapter's default MissingSchemaAction. No matching
					' rows gives an empty table, not Nothing.
					adptAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
		Catch ex As ThreadAbortException
			' ThreadAbortException is rethrown unchanged so the abort is not hidden inside an
			' ApplicationException. Every other failure, including SQL errors and the
			' parameter-name check, is wrapped with its message and kept as InnerException.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Table of type <see cref = "clsDttblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "intPalletID"> intPalletID value used in criteria.</param>
	''' <returns> Populated  <see cref = "clsDttblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal intPalletID As Integer) As clsDttblPallets
		' Fetches the rows whose PalletID equals intPalletID. No matching row gives an empty table
		' rather than an error.
		Try
			Dim strSQL As String
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID"
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' AddWithValue infers SqlDbType.Int from the Integer argument, and the name must
				' match the @PalletID placeholder in strSQL exactly.
				cmdSelect.Parameters.AddWithValue("@PalletID", intPalletID)

				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataTable = New clsDttblPallets()
					adptAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Table of type <see cref = "clsDttblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "strOrderBy">Order By representing the sort fields and sort direction for the resultant datatable.</param>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "intPalletID"> intPalletID value used in criteria.</param>
	''' <returns> Populated  <see cref = "clsDttblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
                                       ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal intPalletID As Integer) As clsDttblPallets
		Try
			Dim strSQL As String
			' The sort only orders rows sharing this PalletID. strOrderBy follows the same rule as
			' in GetDataTableLikeSort.
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID" & " ORDER BY " & strOrderBy
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@PalletID", intPalletID)

				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New clsDttblPallets()
					adptAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction) As clsDstblPallets
		' Returns every row of tblPallets, unfiltered and unsorted, in a new data set.
		Try
			Dim strSQL As String
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataSet = New clsDstblPallets()
					' The name "tblPallets" directs the rows into the data set's table of that
					' name; the adapter creates that table from the result schema if it is absent.
					adptAdapter.Fill(GetDataSet, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "strOrderBy">Order By representing the sort fields and sort direction for the resultant datatableset.</param>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
                                       ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction) As clsDstblPallets
		Try
			Dim strSQL As String
			' strOrderBy is appended verbatim; an empty value leaves a bare ORDER BY and the call
			' fails with the wrapped ApplicationException.
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]" & " ORDER BY " & strOrderBy
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataSetSort = New clsDstblPallets()
					adptAdapter.Fill(GetDataSetSort, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "aspParams">Array of SqlParameter objects corresponding to the parameters in the where clause.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDstblPallets
		' This is the exact-match variant: every parameter becomes an = test, even a String, so %
		' and _ in string values are compared literally rather than as wildcards.
		Try
			Dim strSQL As String
			Dim lstCriteria As New Generic.List(Of String)
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
			Next
			If lstCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
			End If
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' The same ownership rule applies here: the caller's SqlParameter objects become
				' members of this command's collection.
				cmdSelect.Parameters.AddRange(aspParams)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataSet = New clsDstblPallets()
					adptAdapter.Fill(GetDataSet, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "strOrderBy">Order By representing the sort fields and sort direction for the resultant datatableset.</param>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "aspParams">Array of SqlParameter objects corresponding to the parameters in the where clause.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
                                       ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDstblPallets
		' Applies an exact-match filter as in GetDataSet with parameters, followed by the caller's
		' sort. An empty parameter list returns all rows in strOrderBy order.
		Try
			Dim strSQL As String
			Dim lstCriteria As New Generic.List(Of String)
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
			Next
			If lstCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
			End If
			strSQL = strSQL + " ORDER BY " + strOrderBy
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataSetSort = New clsDstblPallets()
					adptAdapter.Fill(GetDataSetSort, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "aspParams">Array of SqlParameter objects corresponding to the parameters in the where clause.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDstblPallets
		' Builds criteria the same way as GetDataTableLikeSort: LIKE for String values and = for
		' all others. No sort is applied.
		Try
			Dim strSQL As String
			Dim lstCriteria As New Generic.List(Of String)
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If lstCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
			End If
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataSetLike = New clsDstblPallets()
					adptAdapter.Fill(GetDataSetLike, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "strOrderBy">Order By representing the sort fields and sort direction for the resultant datatableset.</param>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "aspParams">Array of SqlParameter objects corresponding to the parameters in the where clause.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String,
                                       ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDstblPallets
		' Applies a pattern filter plus the caller's sort and returns a data set. The same rules
		' for parameter names, wildcards and strOrderBy apply.
		Try
			Dim strSQL As String
			Dim lstCriteria As New Generic.List(Of String)
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If lstCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
			End If
			strSQL = strSQL + " ORDER BY " + strOrderBy
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataSetLikeSort = New clsDstblPallets()
					adptAdapter.Fill(GetDataSetLikeSort, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "intPalletID"> intPalletID value used in criteria.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal intPalletID As Integer) As clsDstblPallets
		Try
			Dim strSQL As String
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID"
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@PalletID", intPalletID)

				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetDataSet = New clsDstblPallets()
					adptAdapter.Fill(GetDataSet, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "intPalletID"> intPalletID value used in criteria.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal intPalletID As Integer) As clsDstblPallets
		' Runs the same query as GetDataSet by PalletID. The result holds only rows with that
		' PalletID and is empty, not Nothing, when none exist.
		Try
			Dim strSQL As String
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID"
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@PalletID", intPalletID)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetRecord = New clsDstblPallets()
					adptAdapter.Fill(GetRecord, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetRecord: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "aspParams">Array of SqlParameter objects corresponding to the parameters in the where clause.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDstblPallets
		' Returns every row matching all = criteria. No row limit is applied, and with no
		' parameters the whole table comes back.
		Try
			Dim strSQL As String
			Dim lstCriteria As New Generic.List(Of String)
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
			Next
			If lstCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
			End If
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetRecord = New clsDstblPallets()
					adptAdapter.Fill(GetRecord, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetRecord: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns a populated Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "scConnection">SQL Connection Object with which to make the database connection.</param>
	''' <param name = "stTransaction">SQL Transaction object representing an SQL Server Transaction.</param>
	''' <param name = "aspParams">Array of SqlParameter objects corresponding to the parameters in the where clause.</param>
	''' <returns> Populated  <see cref = "clsDstblPallets"/> DataTable.</returns>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection,
                                       ByVal stTransaction As SqlTransaction,
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDstblPallets
		' Works like GetRecord with parameters, but String values are matched with LIKE, so a
		' pattern such as "Open%" can return many rows.
		Try
			Dim strSQL As String
			Dim lstCriteria As New Generic.List(Of String)
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstCriteria.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If lstCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")
			End If
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)
				Using adptAdapter As New SqlDataAdapter(cmdSelect)
					GetRecordLike = New clsDstblPallets()
					adptAdapter.Fill(GetRecordLike, "tblPallets")
				End Using
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.GetRecord: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Populates a Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "dsDataSet">Data Set to be populated.</param>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
		' Opens its own connection from g_strConnectionString, so the read runs outside any
		' transaction the caller holds on another connection. dsDataSet must not be Nothing.
		Try
			Dim strSQL As String
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
			Using cnConnection As New SqlConnection(g_strConnectionString)
				' The connection is opened before the adapter runs, so Fill leaves it open, and
				' the Using block disposes it even when Fill throws.
				cnConnection.Open()
				Using cmdSelect As New SqlCommand(strSQL, cnConnection)
					Using adptAdapter As New SqlDataAdapter(cmdSelect)
						' Rows go into the data set's "tblPallets" table, and rows already there
						' are kept. Incoming rows replace existing ones only where a primary key
						' is defined and matches; otherwise they are appended, so repeated calls
						' on the same data set duplicate rows.
						adptAdapter.Fill(dsDataSet, "tblPallets")
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Populates a Data Set of type <see cref = "clsDstblPallets"/> exclusive of join fields.
	''' </summary>
	''' <param name = "dsDataSet">Data Set to be populated.</param>
	''' <param name = "strOrderBy">Order By representing the sort fields and sort direction for the resultant datatableset.</param>
	''' <remarks>
	''' This Data Table contains columns for the base table 
	''' <see href = "tblPallets">tblPallets</see>   
	''' but not for any fields associated with base table's join fields. 
	''' </remarks>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
		' Works like Fill but appends the caller's strOrderBy verbatim; an empty value makes the
		' query fail and surfaces as the wrapped ApplicationException.
		Try
			Dim strSQL As String
			strSQL = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]" & " ORDER BY " & strOrderBy
			Using cnConnection As New SqlConnection(g_strConnectionString)
				cnConnection.Open()
				Using cmdSelect As New SqlCommand(strSQL, cnConnection)
					Using adptAdapter As New SqlDataAdapter(cmdSelect)
						' The requested order holds only for rows added by this call; rows already
						' in the table keep their positions.
						adptAdapter.Fill(dsDataSet, "tblPallets")
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex As ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub
#End Region

End Class
