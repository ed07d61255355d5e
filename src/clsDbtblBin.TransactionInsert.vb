' Inserts one row into tblBin inside a transaction that the caller owns. Insert takes every column
' as its own argument and turns Nothing into NULL, while InsertManualKeys and InsertAutoKeys read
' each column by name from a clsDrtblBin row. Insert and InsertManualKeys write an explicit BinID
' by switching IDENTITY_INSERT on and off within the same batch. InsertAutoKeys leaves BinID to
' the server and then reads the new value back into the row, using a second command on the same
' connection and transaction. Any exception other than a thread abort is rethrown as an
' ApplicationException with the original as its inner exception. Commit and rollback are left to
' the caller.
Option Explicit

Partial Friend NotInheritable Class clsDbtblBin

	''' <summary>
	''' Writes a row from loose arguments with a BinID that the caller chooses. Each Nullable
	''' argument and each String argument becomes NULL when it is Nothing. An empty string is not
	''' Nothing, so it is stored as an empty string rather than NULL. The connection must already be
	''' open, and stTransaction must be the transaction running on it.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal intBinID As Integer, ByVal intBinSheetID As System.Nullable(Of Integer), ByVal dtBinDate As System.Nullable(Of DateTime), ByVal dtBinTime As System.Nullable(Of DateTime), ByVal intBinDestinationID As System.Nullable(Of Integer), ByVal intBinBoatID As System.Nullable(Of Integer), ByVal intBinFishSpeciesID As System.Nullable(Of Integer), ByVal intBinProductID As System.Nullable(Of Integer), ByVal sngBinTotalWeight As System.Nullable(Of Single), ByVal intBinTotalCount As System.Nullable(Of Integer), ByVal sngBinTemperature As System.Nullable(Of Single), ByVal sngBinAccurateWeight As System.Nullable(Of Single), ByVal blnBinMix As System.Nullable(Of Boolean), ByVal blnBinSplit As System.Nullable(Of Boolean), ByVal strBoxSerialNo As String, ByVal blnBinMark As System.Nullable(Of Boolean), ByVal sngBinGradeMaxWeight As System.Nullable(Of Single), ByVal sngBinGradeMinWeight As System.Nullable(Of Single), ByVal intBinGraderBay As System.Nullable(Of Integer), ByVal intBinPalletID As System.Nullable(Of Integer), ByVal strBinPalletIDPart As String, ByVal strBinNote As String, ByVal strBinNewWeight As String)

		Try
			' IDENTITY_INSERT must be on before an explicit value can go into the table's identity
			' column. It is turned off again at the end of the same batch because SQL Server lets
			' only one table per session have it on, so leaving it on would block the same setting
			' on other tables.
			Dim strSQL As String = "SET IDENTITY_INSERT [tblBin] ON; INSERT INTO [tblBin] ([BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight]) " & _
				"VALUES (@BinID, @BinSheetID, @BinDate, @BinTime, @BinDestinationID, @BinBoatID, @BinFishSpeciesID, @BinProductID, @BinTotalWeight, @BinTotalCount, @BinTemperature, @BinAccurateWeight, @BinMix, @BinSplit, @BoxSerialNo, @BinMark, @BinGradeMaxWeight, @BinGradeMinWeight, @BinGraderBay, @BinPalletID, @BinPalletIDPart, @BinNote, @BinNewWeight); SET IDENTITY_INSERT [tblBin] OFF"
			' The transaction is passed to the command because SqlClient refuses to run a command
			' on a connection that has a pending transaction unless that transaction is attached.
			' Using disposes the command even when execution throws.
			Using cmdTemp As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				' BinID is a plain Integer, so it is always sent as a value and never as NULL.
				cmdTemp.Parameters.Add("@BinID", System.Data.SqlDbType.Int).Value = intBinID
				' The explicit DBNull.Value is needed because SqlClient treats a parameter whose
				' Value is Nothing as not supplied, and the statement then fails. For example, an
				' intBinSheetID of Nothing sends NULL, while 7 sends 7.
				If (intBinSheetID Is Nothing) Then cmdTemp.Parameters.Add("@BinSheetID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinSheetID", System.Data.SqlDbType.Int).Value = intBinSheetID
				' Both the date argument and the time argument are sent as DateTime2 with their
				' full DateTime value. No part of either value is stripped here.
				If (dtBinDate Is Nothing) Then cmdTemp.Parameters.Add("@BinDate", System.Data.SqlDbType.DateTime2).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinDate", System.Data.SqlDbType.DateTime2).Value = dtBinDate
				If (dtBinTime Is Nothing) Then cmdTemp.Parameters.Add("@BinTime", System.Data.SqlDbType.DateTime2).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinTime", System.Data.SqlDbType.DateTime2).Value = dtBinTime
				If (intBinDestinationID Is Nothing) Then cmdTemp.Parameters.Add("@BinDestinationID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinDestinationID", System.Data.SqlDbType.Int).Value = intBinDestinationID
				If (intBinBoatID Is Nothing) Then cmdTemp.Parameters.Add("@BinBoatID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinBoatID", System.Data.SqlDbType.Int).Value = intBinBoatID
				If (intBinFishSpeciesID Is Nothing) Then cmdTemp.Parameters.Add("@BinFishSpeciesID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinFishSpeciesID", System.Data.SqlDbType.Int).Value = intBinFishSpeciesID
				If (intBinProductID Is Nothing) Then cmdTemp.Parameters.Add("@BinProductID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinProductID", System.Data.SqlDbType.Int).Value = intBinProductID
				' Real is SQL Server's 4-byte float, which matches Single. For example, 12.5 is
				' sent as 12.5.
				If (sngBinTotalWeight Is Nothing) Then cmdTemp.Parameters.Add("@BinTotalWeight", System.Data.SqlDbType.Real).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinTotalWeight", System.Data.SqlDbType.Real).Value = sngBinTotalWeight
				If (intBinTotalCount Is Nothing) Then cmdTemp.Parameters.Add("@BinTotalCount", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinTotalCount", System.Data.SqlDbType.Int).Value = intBinTotalCount
				If (sngBinTemperature Is Nothing) Then cmdTemp.Parameters.Add("@BinTemperature", System.Data.SqlDbType.Real).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinTemperature", System.Data.SqlDbType.Real).Value = sngBinTemperature
				If (sngBinAccurateWeight Is Nothing) Then cmdTemp.Parameters.Add("@BinAccurateWeight", System.Data.SqlDbType.Real).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinAccurateWeight", System.Data.SqlDbType.Real).Value = sngBinAccurateWeight
				If (blnBinMix Is Nothing) Then cmdTemp.Parameters.Add("@BinMix", System.Data.SqlDbType.Bit).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinMix", System.Data.SqlDbType.Bit).Value = blnBinMix
				If (blnBinSplit Is Nothing) Then cmdTemp.Parameters.Add("@BinSplit", System.Data.SqlDbType.Bit).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinSplit", System.Data.SqlDbType.Bit).Value = blnBinSplit
				' NVarChar parameters are given no size, so SqlClient takes the size from the
				' length of each value.
				If (strBoxSerialNo Is Nothing) Then cmdTemp.Parameters.Add("@BoxSerialNo", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BoxSerialNo", System.Data.SqlDbType.NVarChar).Value = strBoxSerialNo
				If (blnBinMark Is Nothing) Then cmdTemp.Parameters.Add("@BinMark", System.Data.SqlDbType.Bit).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinMark", System.Data.SqlDbType.Bit).Value = blnBinMark
				If (sngBinGradeMaxWeight Is Nothing) Then cmdTemp.Parameters.Add("@BinGradeMaxWeight", System.Data.SqlDbType.Real).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinGradeMaxWeight", System.Data.SqlDbType.Real).Value = sngBinGradeMaxWeight
				If (sngBinGradeMinWeight Is Nothing) Then cmdTemp.Parameters.Add("@BinGradeMinWeight", System.Data.SqlDbType.Real).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinGradeMinWeight", System.Data.SqlDbType.Real).Value = sngBinGradeMinWeight
				If (intBinGraderBay Is Nothing) Then cmdTemp.Parameters.Add("@BinGraderBay", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinGraderBay", System.Data.SqlDbType.Int).Value = intBinGraderBay
				If (intBinPalletID Is Nothing) Then cmdTemp.Parameters.Add("@BinPalletID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinPalletID", System.Data.SqlDbType.Int).Value = intBinPalletID
				If (strBinPalletIDPart Is Nothing) Then cmdTemp.Parameters.Add("@BinPalletIDPart", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinPalletIDPart", System.Data.SqlDbType.NVarChar).Value = strBinPalletIDPart
				If (strBinNote Is Nothing) Then cmdTemp.Parameters.Add("@BinNote", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinNote", System.Data.SqlDbType.NVarChar).Value = strBinNote
				If (strBinNewWeight Is Nothing) Then cmdTemp.Parameters.Add("@BinNewWeight", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else cmdTemp.Parameters.Add("@BinNewWeight", System.Data.SqlDbType.NVarChar).Value = strBinNewWeight
				' The count of affected rows is discarded, so the method reports nothing back and
				' only exceptions signal failure.
				cmdTemp.ExecuteNonQuery()
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' ThreadAbortException is caught first so that a thread abort propagates as itself
			' instead of being wrapped by the general handler below.
			Throw
		Catch exc As System.Exception
			' The new message names the method and the table, and the original exception is kept
			' as InnerException. Nothing is rolled back here, so the caller must decide what
			' happens to the transaction.
			Throw New System.ApplicationException("clsDbtblBin.Insert: Error inserting record to table ""tblBin"": " & exc.Message, exc)
		End Try
	End Sub

	''' <summary>
	''' Inserts the values held in drRow and lets the server assign BinID. The assigned key is then
	''' written into drRow("BinID"), so the row in memory matches the stored row afterwards.
	''' </summary>
	Friend Shared Sub InsertAutoKeys(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal drRow As clsDbtblBin.clsDrtblBin)

		Try
			' BinID is left out of the column list and IDENTITY_INSERT is not touched, so the
			' identity column receives its next generated value.
			Dim strSQL As String = "INSERT INTO [tblBin] ([BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight]) " & _
				"VALUES (@BinSheetID, @BinDate, @BinTime, @BinDestinationID, @BinBoatID, @BinFishSpeciesID, @BinProductID, @BinTotalWeight, @BinTotalCount, @BinTemperature, @BinAccurateWeight, @BinMix, @BinSplit, @BoxSerialNo, @BinMark, @BinGradeMaxWeight, @BinGradeMinWeight, @BinGraderBay, @BinPalletID, @BinPalletIDPart, @BinNote, @BinNewWeight)"
			Using cmdTemp As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				' Unlike Insert, no Nothing check is made here, and each value read from the row
				' is assigned as it is. A null column must therefore reach this point as DBNull. A
				' value of Nothing would leave the parameter unsupplied and make the insert fail.
				cmdTemp.Parameters.Add("@BinSheetID", System.Data.SqlDbType.Int).Value = drRow("BinSheetID")
				cmdTemp.Parameters.Add("@BinDate", System.Data.SqlDbType.DateTime2).Value = drRow("BinDate")
				cmdTemp.Parameters.Add("@BinTime", System.Data.SqlDbType.DateTime2).Value = drRow("BinTime")
				cmdTemp.Parameters.Add("@BinDestinationID", System.Data.SqlDbType.Int).Value = drRow("BinDestinationID")
				cmdTemp.Parameters.Add("@BinBoatID", System.Data.SqlDbType.Int).Value = drRow("BinBoatID")
				cmdTemp.Parameters.Add("@BinFishSpeciesID", System.Data.SqlDbType.Int).Value = drRow("BinFishSpeciesID")
				cmdTemp.Parameters.Add("@BinProductID", System.Data.SqlDbType.Int).Value = drRow("BinProductID")
				cmdTemp.Parameters.Add("@BinTotalWeight", System.Data.SqlDbType.Real).Value = drRow("BinTotalWeight")
				cmdTemp.Parameters.Add("@BinTotalCount", System.Data.SqlDbType.Int).Value = drRow("BinTotalCount")
				cmdTemp.Parameters.Add("@BinTemperature", System.Data.SqlDbType.Real).Value = drRow("BinTemperature")
				cmdTemp.Parameters.Add("@BinAccurateWeight", System.Data.SqlDbType.Real).Value = drRow("BinAccurateWeight")
				cmdTemp.Parameters.Add("@BinMix", System.Data.SqlDbType.Bit).Value = drRow("BinMix")
				cmdTemp.Parameters.Add("@BinSplit", System.Data.SqlDbType.Bit).Value = drRow("BinSplit")
				cmdTemp.Parameters.Add("@BoxSerialNo", System.Data.SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
				cmdTemp.Parameters.Add("@BinMark", System.Data.SqlDbType.Bit).Value = drRow("BinMark")
				cmdTemp.Parameters.Add("@BinGradeMaxWeight", System.Data.SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
				cmdTemp.Parameters.Add("@BinGradeMinWeight", System.Data.SqlDbType.Real).Value = drRow("BinGradeMinWeight")
				cmdTemp.Parameters.Add("@BinGraderBay", System.Data.SqlDbType.Int).Value = drRow("BinGraderBay")
				cmdTemp.Parameters.Add("@BinPalletID", System.Data.SqlDbType.Int).Value = drRow("BinPalletID")
				cmdTemp.Parameters.Add("@BinPalletIDPart", System.Data.SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
				cmdTemp.Parameters.Add("@BinNote", System.Data.SqlDbType.NVarChar).Value = drRow("BinNote")
				cmdTemp.Parameters.Add("@BinNewWeight", System.Data.SqlDbType.NVarChar).Value = drRow("BinNewWeight")
				' The insert must succeed before the identity is read below. If it throws, control
				' goes straight to the Catch and drRow("BinID") is left unchanged.
				cmdTemp.ExecuteNonQuery()
			End Using
			' @@Identity returns the most recent identity value created in this session. It is
			' read on the same connection and transaction right after the insert, so nothing may
			' run on the connection between these two commands.
			Using cmdTemp As New System.Data.SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' ExecuteScalar returns the new key as a numeric value. For example, if the server
				' assigns 1042, drRow("BinID") holds 1042 afterwards.
				drRow("BinID") = cmdTemp.ExecuteScalar()
			End Using
		Catch exc As System.Threading.ThreadAbortException
			Throw
		Catch exc As System.Exception
			' The Try also covers the identity read, so a failure in either command surfaces with
			' this message.
			Throw New System.ApplicationException("clsDbtblBin.InsertAutoKeys: Error inserting record to table ""tblBin"": " & exc.Message, exc)
		End Try
	End Sub

	''' <summary>
	''' Inserts the values held in drRow, including the BinID already stored in the row, so the
	''' caller must set that key before calling. It uses the same IDENTITY_INSERT batch as Insert
	''' but reads its values from the row as InsertAutoKeys does.
	''' </summary>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal drRow As clsDbtblBin.clsDrtblBin)

		Try
			Dim strSQL As String = "SET IDENTITY_INSERT [tblBin] ON; INSERT INTO [tblBin] ([BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight]) " & _
				"VALUES (@BinID, @BinSheetID, @BinDate, @BinTime, @BinDestinationID, @BinBoatID, @BinFishSpeciesID, @BinProductID, @BinTotalWeight, @BinTotalCount, @BinTemperature, @BinAccurateWeight, @BinMix, @BinSplit, @BoxSerialNo, @BinMark, @BinGradeMaxWeight, @BinGradeMinWeight, @BinGraderBay, @BinPalletID, @BinPalletIDPart, @BinNote, @BinNewWeight); SET IDENTITY_INSERT [tblBin] OFF"
			Using cmdTemp As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				' BinID comes from the row and is bound like every other column, without a Nothing
				' check. A DBNull there would send NULL to the identity column.
				cmdTemp.Parameters.Add("@BinID", System.Data.SqlDbType.Int).Value = drRow("BinID")
				cmdTemp.Parameters.Add("@BinSheetID", System.Data.SqlDbType.Int).Value = drRow("BinSheetID")
				cmdTemp.Parameters.Add("@BinDate", System.Data.SqlDbType.DateTime2).Value = drRow("BinDate")
				cmdTemp.Parameters.Add("@BinTime", System.Data.SqlDbType.DateTime2).Value = drRow("BinTime")
				cmdTemp.Parameters.Add("@BinDestinationID", System.Data.SqlDbType.Int).Value = drRow("BinDestinationID")
				cmdTemp.Parameters.Add("@BinBoatID", System.Data.SqlDbType.Int).Value = drRow("BinBoatID")
				cmdTemp.Parameters.Add("@BinFishSpeciesID", System.Data.SqlDbType.Int).Value = drRow("BinFishSpeciesID")
				cmdTemp.Parameters.Add("@BinProductID", System.Data.SqlDbType.Int).Value = drRow("BinProductID")
				cmdTemp.Parameters.Add("@BinTotalWeight", System.Data.SqlDbType.Real).Value = drRow("BinTotalWeight")
				cmdTemp.Parameters.Add("@BinTotalCount", System.Data.SqlDbType.Int).Value = drRow("BinTotalCount")
				cmdTemp.Parameters.Add("@BinTemperature", System.Data.SqlDbType.Real).Value = drRow("BinTemperature")
				cmdTemp.Parameters.Add("@BinAccurateWeight", System.Data.SqlDbType.Real).Value = drRow("BinAccurateWeight")
				cmdTemp.Parameters.Add("@BinMix", System.Data.SqlDbType.Bit).Value = drRow("BinMix")
				cmdTemp.Parameters.Add("@BinSplit", System.Data.SqlDbType.Bit).Value = drRow("BinSplit")
				cmdTemp.Parameters.Add("@BoxSerialNo", System.Data.SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
				cmdTemp.Parameters.Add("@BinMark", System.Data.SqlDbType.Bit).Value = drRow("BinMark")
				cmdTemp.Parameters.Add("@BinGradeMaxWeight", System.Data.SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
				cmdTemp.Parameters.Add("@BinGradeMinWeight", System.Data.SqlDbType.Real).Value = drRow("BinGradeMinWeight")
				cmdTemp.Parameters.Add("@BinGraderBay", System.Data.SqlDbType.Int).Value = drRow("BinGraderBay")
				cmdTemp.Parameters.Add("@BinPalletID", System.Data.SqlDbType.Int).Value = drRow("BinPalletID")
				cmdTemp.Parameters.Add("@BinPalletIDPart", System.Data.SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
				cmdTemp.Parameters.Add("@BinNote", System.Data.SqlDbType.NVarChar).Value = drRow("BinNote")
				cmdTemp.Parameters.Add("@BinNewWeight", System.Data.SqlDbType.NVarChar).Value = drRow("BinNewWeight")
				' drRow is not changed by this method, because its key was supplied rather than
				' generated.
				cmdTemp.ExecuteNonQuery()
			End Using

		Catch exc As System.Threading.ThreadAbortException
			Throw
		Catch exc As System.Exception
			' Failures are wrapped in the same way as in the other two methods, with the original
			' exception kept as InnerException.
			Throw New System.ApplicationException("clsDbtblBin.Insert: Error inserting record to table ""tblBin"": " & exc.Message, exc)
		End Try
	End Sub

End Class
