Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblDestination
#Region "Methods"

#Region " FillSort Methods "

	''' <summary>
	''' FillSort reads tblDestination rows into the caller's data set, filtered by the given
	''' parameters and sorted by strOrderBy. It runs on the caller's connection and transaction.
	''' Each parameter both names a column and supplies the value that column must equal.
	''' </summary>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			
			' Each entry holds one column test. The entries are joined with AND below, so a row
			' must pass every test to be read.
			Dim asCriteria As New List(Of String)
			Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock]" &
			 ", [SSMA_TimeStamp], [DestinationWeightResolution] " &
			 " FROM [tblDestination]"
			
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				' The '@' check runs before any SQL is built. A name such as "DestinationID" stops
				' the call here, and the error reaches the caller wrapped by the handler at the
				' end.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' The column name is the parameter name with '@' trimmed from both ends. For
				' example, "@DestinationStock" gives "[DestinationStock] = @DestinationStock".
				asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			
			If asCriteria.Count > 0 Then
				' With no parameters this step is skipped, so the query has no WHERE clause and
				' reads every row of the table.
				strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
			End If
			' strOrderBy is appended exactly as given, so it must already be a valid ORDER BY
			' list, for example "[DestinationName] DESC". An empty string leaves "ORDER BY" with
			' nothing after it, and the server rejects the query.
			strSQL &= " ORDER BY " & strOrderBy
			
			' stTransaction may be Nothing. When it is set, it must belong to scConnection, and
			' the read then sees that transaction's uncommitted changes.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' AddRange attaches the caller's parameter objects themselves to this command. A
				' parameter already held by another command's collection is refused, so each call
				' needs fresh objects.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlDataAdapter(scCommand)
					
					' Rows are added to whatever the data set's "tblDestination" table already
					' holds. SqlDataAdapter opens scConnection if it is closed and closes it again
					' afterwards, but leaves an open connection open.
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using
		Catch eException As Threading.ThreadAbortException
				' A thread abort is rethrown unchanged, so it is not wrapped in an
				' ApplicationException.
				Throw
		Catch eException As Exception
				' Every other failure becomes one ApplicationException with the original error
				' kept as its inner exception. The message names Fill for each of the fill
				' variants.
				Throw New ApplicationException("clsDbtblDestination.Fill: " & _
						"Error retrieving data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

#End Region
#Region " FillLike Methods "

	''' <summary>
	''' FillLike follows the same filter path as FillSort but adds no ORDER BY. Each parameter's
	''' test is chosen by the type of its value.
	''' </summary>
	Friend Shared Sub FillLike( _
		ByVal dsDataSet As DataSet, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim asCriteria As New List(Of String)
			Dim strSQL As String = "SELECT [DestinationID], [DestinationName]" &
			 ", [DestinationLocal], [DestinationStock]" &
			 ", [SSMA_TimeStamp], [DestinationWeightResolution] " &
			 " FROM [tblDestination]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Only a String value gives a LIKE test, so the caller's value carries the
				' wildcards. LikeParamDestinationName builds such a value. A DBNull value, as the
				' Param functions set for Nothing, is not a String and takes the = branch.
				If TypeOf (spParam.Value) Is String Then
					asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					' Integer, Boolean and byte-array values are compared for equality. A DBNull
					' value compared with = matches no row under SQL Server's default ANSI_NULLS
					' setting.
					asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If asCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
			End If
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlDataAdapter(scCommand)
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Fill: " & _
						"Error retrieving data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try

	End Sub

#End Region
#Region "FillLikeSort Methods "

	''' <summary>
	''' FillLikeSort combines the LIKE or = choice of FillLike with the unchecked ORDER BY of
	''' FillSort. The WHERE clause is appended before ORDER BY.
	''' </summary>
	Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			
			Dim asCriteria As New List(Of String)
			Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock]" &
			 ", [SSMA_TimeStamp], [DestinationWeightResolution] " &
			 " FROM [tblDestination]"
			
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf (spParam.Value) Is String Then
					asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			
			If asCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
			End If
			strSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDataAdapter As New SqlDataAdapter(scCommand)
					
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Fill: " & _
						"Error retrieving data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

#End Region
#Region " Fill Methods "

	''' <summary>
	''' Fill reads the single DestinationID into the caller's data set. An ID with no matching row
	''' adds no rows and raises no error.
	''' </summary>
	Friend Shared Sub Fill( _
		ByVal dsDataSet As DataSet, _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal intDestinationID As Integer)
		Try
			Dim strSQL As String = "SELECT [DestinationID], [DestinationName]" & _
			 ", [DestinationLocal], [DestinationStock]" & _
			 ", [SSMA_TimeStamp], [DestinationWeightResolution] " & _
			 " FROM [tblDestination]" & _
			 " WHERE [DestinationID] = @DestinationID"
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' AddWithValue infers SqlDbType.Int from the Integer argument.
				scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
				Using sdaDataAdapter As New SqlDataAdapter(scCommand)
					sdaDataAdapter.Fill(dsDataSet, "tblDestination")
				End Using
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Fill: " & _
						"Error retrieving data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

#End Region

#Region "Delete Methods"

	''' <summary>
	''' This overload opens its own connection from g_strConnectionString and uses no transaction.
	''' The delete therefore takes effect when the statement completes, apart from any caller's
	''' transaction.
	''' </summary>
	Friend Shared Sub Delete(ByVal intDestinationID As Integer)
		Try
			Dim strSQL As String = "DELETE FROM [tblDestination]" & _
			 " WHERE [DestinationID] = @DestinationID"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
					' The affected-row count is discarded, so deleting an ID that does not exist
					' succeeds silently.
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Delete: " & _
						"Error deleting data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

	''' <summary>
	''' Deletes every row whose columns equal all of the given parameter values. With no parameters
	''' no WHERE clause is built, so every row of tblDestination is deleted.
	''' </summary>
	Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim asCriteria As New List(Of String)
			Dim strSQL As String = "DELETE FROM [tblDestination]"
			Using scConnection As New SqlConnection(g_strConnectionString)
				' The connection is opened before the parameter names are checked. A name without
				' '@' is therefore reported only after the connection has been made.
				scConnection.Open()
				Dim spParam As SqlParameter
				For Each spParam In aspParams
					If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
					asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				Next
				If asCriteria.Count > 0 Then
					strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
				End If
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Delete: " & _
						"Error deleting data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

	''' <summary>
	''' The caller's connection must already be open, because ExecuteNonQuery does not open it. No
	''' transaction is set on the command, and SqlClient refuses to run a command on a connection
	''' that has a pending local transaction unless the command carries it.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal intDestinationID As Integer)
		Try
			Dim strSQL As String = "DELETE FROM [tblDestination]" & _
			 " WHERE [DestinationID] = @DestinationID"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
				scCommand.ExecuteNonQuery()
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Delete: " & _
						"Error deleting data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

	''' <summary>
	''' The filtered delete on the caller's open connection, without a transaction. As with the
	''' other filtered delete, an empty parameter list removes every row.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim asCriteria As New List(Of String)
			Dim strSQL As String = "DELETE FROM [tblDestination]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If asCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
			End If
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Delete: " & _
						"Error deleting data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

	''' <summary>
	''' The transaction must belong to scConnection, and the delete is undone if the caller rolls
	''' that transaction back.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDestinationID As Integer)
		Try
			Dim strSQL As String = "DELETE FROM [tblDestination]" & _
			 " WHERE [DestinationID] = @DestinationID"
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
				scCommand.ExecuteNonQuery()
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Delete: " & _
						"Error deleting data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

	''' <summary>
	''' The filtered delete inside the caller's transaction. Equality tests only, joined with AND,
	''' and no WHERE clause when no parameters are passed.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim asCriteria As New List(Of String)
			Dim strSQL As String = "DELETE FROM [tblDestination]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If asCriteria.Count > 0 Then
				strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
			End If
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
		Catch eException As Threading.ThreadAbortException
				Throw
		Catch eException As Exception
				Throw New ApplicationException("clsDbtblDestination.Delete: " & _
						"Error deleting data from table ""tblDestination"": " & _
						eException.Message, eException)
		End Try
	End Sub

#End Region

#Region "Param Methods"

	''' <summary>
	''' Each Param function returns a new SqlParameter named after its column. The filter methods
	''' can then turn that name straight into a column test.
	''' </summary>
	Friend Shared Function ParamDestinationID(ByVal intDestinationID As Integer) As SqlParameter
		Dim spParam As New SqlParameter()
		spParam.ParameterName = "@DestinationID"
		spParam.SqlDbType = SqlDbType.Int
		spParam.Value = intDestinationID
		Return spParam
	End Function

	Friend Shared Function ParamDestinationName(ByVal strDestinationName As String) As SqlParameter
		Dim spParam As New SqlParameter()
		spParam.ParameterName = "@DestinationName"
		spParam.SqlDbType = SqlDbType.NVarChar
		' Nothing is stored as DBNull. Used as an equality filter, that value matches no row under
		' the default ANSI_NULLS setting.
		If strDestinationName Is Nothing Then
			spParam.Value = DBNull.Value
		Else
			spParam.Value = strDestinationName
		End If
		Return spParam
	End Function

	''' <summary>
	''' Builds a "contains" pattern for a LIKE filter. The caller's text is matched literally
	''' anywhere in the name.
	''' </summary>
	Friend Shared Function LikeParamDestinationName(ByVal strDestinationName As String) As SqlParameter
		Dim spParam As New SqlParameter()
		spParam.ParameterName = "@DestinationName"
		spParam.SqlDbType = SqlDbType.NVarChar
		' '[' is escaped first, so the brackets added by the later replacements are not escaped
		' again. For example, "A_5%" becomes "%A[_]5[%]%". A value of Nothing fails here on
		' Replace.
		spParam.Value = "%" & strDestinationName.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"
		Return spParam
	End Function

	Friend Shared Function ParamDestinationLocal(ByVal blnDestinationLocal As Nullable(Of Boolean)) As SqlParameter
		Dim spParam As New SqlParameter()
		spParam.ParameterName = "@DestinationLocal"
		spParam.SqlDbType = SqlDbType.Bit
		' An empty Nullable is sent as DBNull. A present value is stored boxed as a Boolean for
		' the Bit column.
		If (blnDestinationLocal.HasValue = False) Then
			spParam.Value = DBNull.Value
		Else
			spParam.Value = blnDestinationLocal
		End If
		Return spParam
	End Function

	Friend Shared Function ParamDestinationStock(ByVal blnDestinationStock As Nullable(Of Boolean)) As SqlParameter
		Dim spParam As New SqlParameter()
		spParam.ParameterName = "@DestinationStock"
		spParam.SqlDbType = SqlDbType.Bit
		If (blnDestinationStock.HasValue = False) Then
			spParam.Value = DBNull.Value
		Else
			spParam.Value = blnDestinationStock
		End If
		Return spParam
	End Function

	''' <summary>
	''' The byte array is sent unchanged as a Timestamp (rowversion) value. As a filter, it matches
	''' only the row whose current SSMA_TimeStamp equals those exact bytes.
	''' </summary>
	Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp() As Byte) As SqlParameter
		Dim spParam As New SqlParameter()
		spParam.ParameterName = "@SSMA_TimeStamp"
		spParam.SqlDbType = SqlDbType.Timestamp
		spParam.Value = abytSSMA_TimeStamp
		Return spParam
	End Function

	Friend Shared Function ParamDestinationWeightResolution(ByVal intDestinationWeightResolution As Integer) As SqlParameter
		Dim spParam As New SqlParameter()
		spParam.ParameterName = "@DestinationWeightResolution"
		spParam.SqlDbType = SqlDbType.Int
		spParam.Value = intDestinationWeightResolution
		Return spParam
	End Function

#End Region

	''' <summary>
	''' GetDestinationMix returns one row per group of bin, product, species, sheet, destination,
	''' boat and related fields. Each row carries the boat count and weight summed from
	''' tblBinDetails. strHaving is appended after GROUP BY, so it must be empty or begin with
	''' HAVING. It can test only aggregates and columns in the GROUP BY list, such as
	''' tblSheets.SheetID.
	''' </summary>
	Friend Shared Function GetDestinationMix(ByVal strHaving As String) As DataTable

		Dim dtDestination As DataTable

		Try
			' Construct the SQL string
			Dim strSQL = "SELECT tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, 
                        tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName, 
                        Sum(tblBinDetails.BinDetailsBoatCount) AS BinTotalCount, Sum(tblBinDetails.BinDetailsBoatWeight) AS BinTotalWeight, 
                        tblBin.BoxSerialNo, tblBin.BinDestinationID, tblDestination.DestinationName, 
                        tblBin.BinMix, tblBin.BinDate, tblBinDetails.BinDetailsBoatID, tblBin.BinBoatID, tblDestination.DestinationName, tblFishSpecies.FishSpeciesKg
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblSheets
                        INNER JOIN (tblDestination 
                        INNER JOIN (tblBin 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblBin.BinSheetID = tblSheets.SheetID)
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        GROUP BY tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, 
                        tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName, 
                        tblBin.BoxSerialNo, 
                        tblBin.BinDestinationID, tblDestination.DestinationName, tblBin.BinMix, 
                        tblBin.BinDate, tblBinDetails.BinDetailsBoatID, tblBin.BinBoatID, tblBin.BinDestinationID,
                        tblSheets.SheetID, tblDestination.DestinationName, tblFishSpecies.FishSpeciesKg " & strHaving

			' The inner joins keep only bins that have details, a product, a species, a sheet and
			' a destination. A bin missing any of these is left out of the sums.
			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaAdapter As New SqlDataAdapter(scCommand)

						dtDestination = New DataTable

						' DestinationName is selected twice. The adapter keeps the first under
						' that name and gives the second a numbered name such as
						' "DestinationName1".
						sdaAdapter.Fill(dtDestination)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch eException As Exception
			' Connection, SQL and HAVING-clause errors are all wrapped, with the original as the
			' inner exception.
			Throw New ApplicationException("clsDbtblDestination.GetDestinationMix: " & _
                     "Error retrieving data from table ""tblDestination"": " & _
                     eException.Message, eException)
		End Try

		Return dtDestination

	End Function

	''' <summary>
	''' GetDestinationSpecies sums boat weight from tblBinDetails by species and grade range for
	''' each destination. Because BinDate, SheetID, BinBoatID and BinDestinationID are grouped but
	''' not selected, two rows can show the same visible values while summing different dates,
	''' sheets or boats.
	''' </summary>
	Friend Shared Function GetDestinationSpecies(ByVal strHaving As String) As DataTable

		Dim dtDestination As DataTable

		Try
			' Construct the SQL string
			Dim strSQL = "SELECT tblFishSpecies.FishSpeciesCommonName, tblBin.BinGradeMinWeight, tblBin.BinGradeMaxWeight, 
                        SUM(tblBinDetails.BinDetailsBoatWeight) AS BinDetailsBoatWeight, tblDestination.DestinationName, tblFishSpecies.FishSpeciesKg
                        FROM tblBin 
                        INNER JOIN tblBinDetails ON tblBin.BinID = tblBinDetails.BinDetailsID 
                        INNER JOIN tblDestination ON tblBin.BinDestinationID = tblDestination.DestinationID 
                        INNER JOIN tblFishSpecies ON tblBinDetails.BinDetailsFishSpeciesID = tblFishSpecies.FishSpeciesID 
                        INNER JOIN  tblSheets ON tblBin.BinSheetID = tblSheets.SheetID
                        GROUP BY tblFishSpecies.FishSpeciesCommonName, tblBin.BinGradeMinWeight, tblBin.BinGradeMaxWeight, 
                        tblBin.BinDate, tblSheets.SheetID, tblDestination.DestinationName, tblBin.BinBoatID, tblBin.BinDestinationID, tblFishSpecies.FishSpeciesKg " & strHaving

			' The connection is opened only after the SQL text is complete and closed when the
			' Using block ends, even after an error.
			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaAdapter As New SqlDataAdapter(scCommand)

						dtDestination = New DataTable

						sdaAdapter.Fill(dtDestination)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch eException As Exception
			Throw New ApplicationException("clsDbtblDestination.GetDestinationSpecies: " & _
                     "Error retrieving data from table ""tblDestination"": " & _
                     eException.Message, eException)
		End Try

		Return dtDestination

	End Function

	''' <summary>
	''' GetDestination returns bin-level rows without summing, with the species taken from
	''' tblBin.BinFishSpeciesID rather than from the details. Every selected column is also grouped,
	''' so identical rows collapse into one. tblSheets is joined only so that strHaving can test
	''' SheetID.
	''' </summary>
	Friend Shared Function GetDestination(ByVal strHaving As String) As DataTable

		Dim dtDestination As DataTable

		Try
			' Construct the SQL string
			Dim strSQL = "SELECT tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, 
                        tblFishSpecies.FishSpeciesName, tblBin.BinTotalCount, tblBin.BinTotalWeight, 
                        tblBin.BoxSerialNo, tblBin.BinDestinationID, 
                        tblDestination.DestinationName, tblBin.BinMix, tblBin.BinDate, tblBin.BinBoatID, tblFishSpecies.FishSpeciesCommonName, 
                        tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblSheets
                        INNER JOIN (tblDestination 
                        INNER JOIN tblBin 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblBin.BinSheetID = tblSheets.SheetID)
                        ON tblFishSpecies.FishSpeciesID = tblBin.BinFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        GROUP BY tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, 
                        tblFishSpecies.FishSpeciesName, tblBin.BinTotalCount, tblBin.BinTotalWeight, tblBin.BoxSerialNo, 
                        tblBin.BinDestinationID, tblDestination.DestinationName, tblBin.BinMix, 
                        tblBin.BinDate, tblBin.BinBoatID, tblFishSpecies.FishSpeciesCommonName, tblSheets.SheetID, 
                        tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg " & strHaving

			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaAdapter As New SqlDataAdapter(scCommand)

						dtDestination = New DataTable

						sdaAdapter.Fill(dtDestination)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch eException As Exception
			Throw New ApplicationException("clsDbtblDestination.GetDestination: " & _
                     "Error retrieving data from table ""tblDestination"": " & _
                     eException.Message, eException)
		End Try

		' dtDestination is always assigned before this point, because any failure above leaves
		' through the Throw in the handler.
		Return dtDestination

	End Function

	''' <summary>
	''' GetDestinationSummary selects and groups the same columns as GetDestination, listed in a
	''' different order. It therefore returns the same rows for the same strHaving.
	''' </summary>
	Friend Shared Function GetDestinationSummary(ByVal strHaving As String) As DataTable

		Dim dtDestination As DataTable

		Try
			' Construct the SQL string
			Dim strSQL = "SELECT tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, 
                        tblFishSpecies.FishSpeciesName, tblBin.BinTotalCount, tblBin.BinTotalWeight, 
                        tblBin.BoxSerialNo, tblBin.BinDestinationID, 
                        tblDestination.DestinationName, tblBin.BinMix, tblBin.BinDate, tblBin.BinBoatID, 
                        tblFishSpecies.FishSpeciesCommonName,
                        tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblSheets
                        INNER JOIN (tblDestination 
                        INNER JOIN tblBin 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblBin.BinSheetID = tblSheets.SheetID)
                        ON tblFishSpecies.FishSpeciesID = tblBin.BinFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        GROUP BY tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, 
                        tblBin.BinTotalCount, tblBin.BinTotalWeight, tblBin.BoxSerialNo, tblFishSpecies.FishSpeciesName, tblSheets.SheetID,
                        tblBin.BinDestinationID, tblDestination.DestinationName, tblBin.BinMix, tblBin.BinDate, tblBin.BinBoatID, 
                        tblFishSpecies.FishSpeciesCommonName, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg " & strHaving

			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaAdapter As New SqlDataAdapter(scCommand)

						dtDestination = New DataTable

						sdaAdapter.Fill(dtDestination)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch eException As Exception
			Throw New ApplicationException("clsDbtblDestination.GetDestinationSummary: " & _
                     "Error retrieving data from table ""tblDestination"": " & _
                     eException.Message, eException)
		End Try

		' The returned table is new and untyped, with columns named as in the SELECT list. It is
		' empty when no group passes strHaving.
		Return dtDestination

	End Function

#End Region

End Class
