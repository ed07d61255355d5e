Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblFishSpecies
#Region " Fill Methods "

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the equality of the field to the value specified. Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As clsDstblFishSpecies
		' Returns a new dataset holding all rows, or only the rows whose columns equal the given
		' parameters.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)
			Dim dcsdsDataSet As clsDstblFishSpecies

			' Every query in this class selects the same seven columns, so all methods fill the
			' same table shape.
			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    ' This exception is raised inside the Try, so the general Catch below wraps it
                    ' again. Callers receive it as the InnerException of a second
                    ' ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' The parameter name without its '@' is used as the column name, so
					' "@FishSpeciesName" becomes "[FishSpeciesName] = @FishSpeciesName". A name
					' that isn't a column of tblFishSpecies only fails when the query runs. Trim
					' removes every '@' at both ends, not just the leading one.
					aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' With no parameters the WHERE clause is left off and every row is returned.
			If aStrWhereConds.Count > 0 Then
				' Conditions are joined with AND. For example, "@FishSpeciesName" and
				' "@FishSpeciesReject" give "WHERE [FishSpeciesName] = @FishSpeciesName AND
				' [FishSpeciesReject] = @FishSpeciesReject".
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

            ' The connection and transaction belong to the caller and are not disposed here. If
            ' the connection has a pending transaction it must be passed, because SqlClient will
            ' not run the command without it. Nothing is accepted when there is none. Fill opens a
            ' closed connection itself and closes it again afterwards.
            Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
				' AddRange adds the caller's own SqlParameter objects. ADO.NET lets a parameter
				' belong to only one collection, and disposing the command does not release it.
				' The same parameter object therefore cannot be passed to a second call.
				scmdSQL.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
					' A new dataset is created on each call, so its rows never mix with an earlier
					' result.
					dcsdsDataSet = New clsDstblFishSpecies()
                    ' Rows go into the DataTable named "tblFishSpecies". If the dataset has no
                    ' table of that name, Fill creates a plain untyped one.
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
				End Using
			End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            ' Every other failure, including SqlClient errors and a null aspParams, is wrapped
            ' with the original kept as InnerException.
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the equality of the field to the value specified. Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As clsDstblFishSpecies
		' Same as GetDataSet with parameters, plus the ORDER BY below.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)
			Dim dcsdsDataSet As clsDstblFishSpecies

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Equality only; string values are not treated as patterns here.
					aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

			' strOrderBy is appended exactly as given, for example "[FishSpeciesCommonName],
			' [FishSpeciesID] DESC". It must be a non-empty list of columns; an empty string
			' leaves a bare ORDER BY and the query fails.
			strSQLStatement &= " ORDER BY " & strOrderBy

            Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
				scmdSQL.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
					dcsdsDataSet = New clsDstblFishSpecies()
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
				End Using
			End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the field matching the value specified (LIKE for string values, equality otherwise). Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As clsDstblFishSpecies
		' Same as GetDataSet with parameters, except that string values are matched with LIKE.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)
			Dim dcsdsDataSet As clsDstblFishSpecies

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' LIKE or "=" is chosen by the runtime type of Value, not by SqlDbType. The
					' caller supplies any wildcards: "Cod" matches only "Cod", while "%Cod%"
					' matches any value containing it. Nothing and DBNull.Value are not String, so
					' they get "=".
					If TypeOf spParam.Value Is String Then
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

            Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
				scmdSQL.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
					dcsdsDataSet = New clsDstblFishSpecies()
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
				End Using
			End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the field matching the value specified (LIKE for string values, equality otherwise). Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As clsDstblFishSpecies
		' Same as GetDataSetLike, plus the ORDER BY below.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)
			Dim dcsdsDataSet As clsDstblFishSpecies

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

			' strOrderBy is appended exactly as given and must be a non-empty column list, as in
			' GetDataSetSort.
			strSQLStatement &= " ORDER BY " & strOrderBy

            Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
				scmdSQL.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
					dcsdsDataSet = New clsDstblFishSpecies()
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
				End Using
			End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="intFishSpeciesID">intFishSpeciesID value to be used in retrieving records from the database.</param>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, intFishSpeciesID As Int32) As clsDstblFishSpecies
		' Looks up one species ID. An unknown ID returns an empty dataset, not Nothing, so callers
		' must check the row count.
		Try
			Dim strSQLStatement As String
			Dim dcsdsDataSet As clsDstblFishSpecies

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"

            Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
                ' AddWithValue on an Int32 sends the value as SQL int.
                scmdSQL.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                    dcsdsDataSet = New clsDstblFishSpecies()
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
                End Using
            End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="intFishSpeciesID">intFishSpeciesID value to be used in retrieving records from the database.</param>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, intFishSpeciesID As Int32) As clsDstblFishSpecies
		' This is the same query and result as GetDataSet by ID; an unknown ID also gives an empty
		' dataset.
		Try
			Dim strSQLStatement As String
			Dim dcsdsDataSet As clsDstblFishSpecies

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"

			Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
				scmdSQL.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
					dcsdsDataSet = New clsDstblFishSpecies()
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
				End Using
			End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetRecord: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the equality of the field to the value specified. Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As clsDstblFishSpecies
		' Despite the name, this can return any number of rows. It uses the same query as
		' GetDataSet with parameters, and no parameters returns the whole table.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)
			Dim dcsdsDataSet As clsDstblFishSpecies

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

            Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
				scmdSQL.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
					dcsdsDataSet = New clsDstblFishSpecies()
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
				End Using
			End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetRecord: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into a clsDstblFishSpecies typed dataset using the provided connection and transaction.
	''' </summary>
	''' <param name="scConnection">Connection to be used in the retrieval.</param>
	''' <param name="stTransaction">Transaction to be used in the retrieval.</param>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the field matching the value specified (LIKE for string values, equality otherwise). Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As clsDstblFishSpecies
		' Same as GetRecord with parameters, except that string values are matched with LIKE and
		' the caller supplies the wildcards.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)
			Dim dcsdsDataSet As clsDstblFishSpecies

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

            Using scmdSQL As New SqlCommand(strSQLStatement, scConnection, stTransaction)
				scmdSQL.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdSQL)
					dcsdsDataSet = New clsDstblFishSpecies()
                    sdaAdapter.Fill(dcsdsDataSet, "tblFishSpecies")
				End Using
			End Using

			Return dcsdsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetRecord: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into the provided dataset using a new connection.
	''' </summary>
	''' <param name="dsDataSet">Dataset to be filled with data from table "tblFishSpecies".</param>
	''' <remarks>The dataset must be a strongly typed clsDstblFishSpecies dataset.</remarks>
    Friend Shared Sub Fill(dsDataSet As DataSet)
		' Fills the caller's dataset with every row, using a connection of its own.
		Try
			Dim strSQLStatement As String

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            ' Each call opens its own connection from g_strConnectionString, so it runs outside
            ' any transaction the caller holds on another connection.
            Using scnConnection As New SqlConnection(g_strConnectionString)
				scnConnection.Open()

                Using scmdSQL As New SqlCommand(strSQLStatement, scnConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                        ' Fill adds to any rows already in dsDataSet. Where the table has a
                        ' primary key, rows with a matching key are overwritten rather than added
                        ' twice; otherwise repeated calls duplicate rows.
                        sdaAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
				End Using

				' End Using also closes and disposes the connection, including when Fill throws
				' before this line.
				scnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Sub


	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into the provided dataset using a new connection.
	''' </summary>
	''' <param name="dsDataSet">Dataset to be filled with data from table "tblFishSpecies".</param>
	''' <remarks>The dataset must be a strongly typed clsDstblFishSpecies dataset.</remarks>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String)
		' Same as Fill(dsDataSet), but sorted by strOrderBy.
		Try
			Dim strSQLStatement As String

			' strOrderBy is appended exactly as given. An empty string leaves a bare ORDER BY and
			' the query fails.
			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] ORDER BY " & strOrderBy

            Using scnConnection As New SqlConnection(g_strConnectionString)
				scnConnection.Open()

                Using scmdSQL As New SqlCommand(strSQLStatement, scnConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                        ' As in Fill, rows are added to those already in dsDataSet.
                        sdaAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
				End Using

				scnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into the provided dataset using a new connection.
	''' </summary>
	''' <param name="dsDataSet">Dataset to be filled with data from table "tblFishSpecies".</param>
	''' <remarks>The dataset must be a strongly typed clsDstblFishSpecies dataset.</remarks>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the equality of the field to the value specified. Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Sub Fill(dsDataSet As DataSet, ParamArray aspParams As SqlParameter())
		' Fills dsDataSet with the rows whose columns equal the given parameters; no parameters
		' gives every row.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Each parameter name minus its '@' must be a column of tblFishSpecies, as in
					' GetDataSet.
					aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

            Using scnConnection As New SqlConnection(g_strConnectionString)
				scnConnection.Open()

                Using scmdSQL As New SqlCommand(strSQLStatement, scnConnection)
					' The parameter objects become attached to this command and cannot be reused
					' in another call.
					scmdSQL.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                        sdaAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
				End Using

				scnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into the provided dataset using a new connection.
	''' </summary>
	''' <param name="dsDataSet">Dataset to be filled with data from table "tblFishSpecies".</param>
	''' <remarks>The dataset must be a strongly typed clsDstblFishSpecies dataset.</remarks>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the equality of the field to the value specified. Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String, ParamArray aspParams As SqlParameter())
		' Same as Fill with parameters, plus the ORDER BY below.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

			' strOrderBy must be a non-empty column list; it is appended after the WHERE clause,
			' if there is one.
			strSQLStatement &= " ORDER BY " & strOrderBy

            Using scnConnection As New SqlConnection(g_strConnectionString)
				scnConnection.Open()

                Using scmdSQL As New SqlCommand(strSQLStatement, scnConnection)
					scmdSQL.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                        sdaAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
				End Using

				scnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into the provided dataset using a new connection.
	''' </summary>
	''' <param name="dsDataSet">Dataset to be filled with data from table "tblFishSpecies".</param>
	''' <remarks>The dataset must be a strongly typed clsDstblFishSpecies dataset.</remarks>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the field matching the value specified (LIKE for string values, equality otherwise). Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Sub FillLike(dsDataSet As DataSet, ParamArray aspParams As SqlParameter())
		' Same as Fill with parameters, except that string values are matched with LIKE.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Only a String Value gets LIKE. Nothing, DBNull.Value and non-string values
					' get "=".
					If TypeOf spParam.Value Is String Then
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

            Using scnConnection As New SqlConnection(g_strConnectionString)
				scnConnection.Open()

                Using scmdSQL As New SqlCommand(strSQLStatement, scnConnection)
					scmdSQL.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                        sdaAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
				End Using

				scnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into the provided dataset using a new connection.
	''' </summary>
	''' <param name="dsDataSet">Dataset to be filled with data from table "tblFishSpecies".</param>
	''' <remarks>The dataset must be a strongly typed clsDstblFishSpecies dataset.</remarks>
	''' <param name="aspParams">Parameters to be used in retrieving records from the database. (optional)</param>
	''' <remarks>If parameters are specified, the query will retrieve records based on the field matching the value specified (LIKE for string values, equality otherwise). Multiple parameters will be considered to be joined by "AND"</remarks>
    Friend Shared Sub FillLikeSort(dsDataSet As DataSet, strOrderBy As String, ParamArray aspParams As SqlParameter())
		' Same as FillLike, plus the ORDER BY below.
		Try
			Dim strSQLStatement As String
			Dim aStrWhereConds As New List(Of String)

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

			' Process parameters, if any
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						aStrWhereConds.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			If aStrWhereConds.Count > 0 Then
				strSQLStatement &= " WHERE " & Join(aStrWhereConds.ToArray, " AND ")
			End If

			' The ORDER BY must follow the WHERE clause, so it is appended only after the
			' conditions are joined.
			strSQLStatement &= " ORDER BY " & strOrderBy

            Using scnConnection As New SqlConnection(g_strConnectionString)
				scnConnection.Open()

                Using scmdSQL As New SqlCommand(strSQLStatement, scnConnection)
					scmdSQL.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                        sdaAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
				End Using

				scnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Sub


	''' <summary>
	''' Retrieves data from table "tblFishSpecies" into the provided dataset using a new connection.
	''' </summary>
	''' <param name="dsDataSet">Dataset to be filled with data from table "tblFishSpecies".</param>
	''' <remarks>The dataset must be a strongly typed clsDstblFishSpecies dataset.</remarks>
	''' <param name="intFishSpeciesID">intFishSpeciesID value to be used in retrieving records from the database.</param>
    Friend Shared Sub Fill(dsDataSet As DataSet, intFishSpeciesID As Int32)
		' Fills dsDataSet with the row for one species ID. An unknown ID adds no rows and raises
		' no error.
		Try
			Dim strSQLStatement As String

			strSQLStatement = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"

            Using scnConnection As New SqlConnection(g_strConnectionString)
				scnConnection.Open()

                Using scmdSQL As New SqlCommand(strSQLStatement, scnConnection)
                    ' The name here must match @FishSpeciesID in the query text above.
                    scmdSQL.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                    Using sdaAdapter As New SqlDataAdapter(scmdSQL)
                        sdaAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
                End Using

                ' End Using also disposes the connection if Fill throws.
                scnConnection.Close()
            End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
		End Try

	End Sub

#End Region

End Class
