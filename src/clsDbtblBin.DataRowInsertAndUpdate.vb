' Stores single tblBin records in SQL Server from a DataRow whose columns carry the table's column
' names. Each method uses parameterized commands on a fresh connection from g_strConnectionString
' that it opens and disposes itself. InsertAutoKeys lets the database assign BinID, reads it back
' through SCOPE_IDENTITY, and writes it into the caller's row along with a serial number built
' from it. InsertManualKeys keeps the caller's BinID by enabling identity insert for the batch,
' Update rewrites every listed column of the record matching BinID, and RemoveFromPallet clears
' only the pallet link. Every failure is rethrown as an ApplicationException that keeps the
' original as its inner exception.
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbtblBin
	''' <summary>
	''' Insert a single record to table "tblBin"
	''' </summary>
	''' <param name="drRow">Data row to insert</param>
	Friend Shared Sub InsertAutoKeys(ByVal drRow As DataRow)
        ' Everything from opening the connection to building the serial number sits inside this
        ' block, so a missing column in drRow, a bad cast or a SQL error all surface as the
        ' ApplicationException below.
        Try
            ' Compose SQL string
            Const strSQL As String = "INSERT INTO [tblBin] ([BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight]) VALUES (@BinSheetID, @BinDate, @BinTime, @BinDestinationID, @BinBoatID, @BinFishSpeciesID, @BinProductID, @BinTotalWeight, @BinTotalCount, @BinTemperature, @BinAccurateWeight, @BinMix, @BinSplit, @BoxSerialNo, @BinMark, @BinGradeMaxWeight, @BinGradeMinWeight, @BinGraderBay, @BinPalletID, @BinPalletIDPart, @BinNote, @BinNewWeight); SELECT SCOPE_IDENTITY()"
            ' Receives SCOPE_IDENTITY, the identity made by the INSERT in this same batch and
            ' scope. ExecuteScalar returns it because the INSERT yields no result set, so the
            ' SELECT supplies the first row. The value comes back as a decimal, so CInt converts
            ' it, and a NULL result would make CInt throw.
            Dim intNewID As Integer
            ' Open connection to database
            Using cnLocal As New SqlConnection(g_strConnectionString)
                ' The Using blocks dispose the command and connection even when an exception
                ' leaves them, so no connection stays open after a failure.
                cnLocal.Open()
                ' Insert data
                Using cmLocal As New SqlCommand(strSQL, cnLocal)
                    ' Add parameters and values
                    cmLocal.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
                    ' Both the date and time columns are sent as full DateTime2 values taken
                    ' unchanged from the row.
                    cmLocal.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
                    cmLocal.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
                    cmLocal.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
                    cmLocal.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
                    cmLocal.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
                    cmLocal.Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
                    ' Real parameters carry single-precision floats, so a weight such as
                    ' 12.345678901 is stored with only about seven significant digits.
                    cmLocal.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
                    cmLocal.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
                    cmLocal.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
                    cmLocal.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
                    cmLocal.Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
                    cmLocal.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
                    ' The row's current serial is inserted here; the value computed after the
                    ' insert is not sent back to the table in this method.
                    cmLocal.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
                    cmLocal.Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
                    cmLocal.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
                    cmLocal.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
                    cmLocal.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
                    cmLocal.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
                    cmLocal.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
                    cmLocal.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
                    cmLocal.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")
                    ' Execute query and get new identity value
                    intNewID = CInt(cmLocal.ExecuteScalar)
                End Using
                ' Set new ID in return row 
                drRow("BinID") = intNewID
                ' Runs after BinID is set because the serial is derived from the new identity and
                ' the destination. The result changes only drRow, so the stored record keeps the
                ' inserted serial until Update writes this row again.
                drRow("BoxSerialNo") = CreateSerialNo(CInt(drRow("BinID")), CInt(drRow("BinDestinationID")))
                ' Close connection
                cnLocal.Close()
            End Using
        Catch ex As Exception
            ' The method name and table prefix the message, while ex stays as the inner exception
            ' with its stack trace.
            Throw (New ApplicationException("clsDbtblBin.InsertAutoKeys: Error inserting record to table ""tblBin"": " & ex.Message, ex))
        End Try
    End Sub
	''' <summary>
	''' Insert a single record to table "tblBin" including primary key
	''' </summary>
	''' <param name="drRow">Data row to insert</param>
	Friend Shared Sub InsertManualKeys(ByVal drRow As DataRow)
		Try
			' Compose SQL string
			Const strSQL As String = "SET IDENTITY_INSERT [tblBin] ON; INSERT INTO [tblBin] ([BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight]) VALUES (@BinID, @BinSheetID, @BinDate, @BinTime, @BinDestinationID, @BinBoatID, @BinFishSpeciesID, @BinProductID, @BinTotalWeight, @BinTotalCount, @BinTemperature, @BinAccurateWeight, @BinMix, @BinSplit, @BoxSerialNo, @BinMark, @BinGradeMaxWeight, @BinGradeMinWeight, @BinGraderBay, @BinPalletID, @BinPalletIDPart, @BinNote, @BinNewWeight); SET IDENTITY_INSERT [tblBin] OFF;"
			' Open connection to database
			Using cnLocal As New SqlConnection(g_strConnectionString)
				' IDENTITY_INSERT applies per session and only one table per session may have it
				' on, so the ON, INSERT and OFF statements are sent together as one batch on this
				' connection.
				cnLocal.Open()
				' Insert data
				Using cmLocal As New SqlCommand(strSQL, cnLocal)
					' Add parameters and values
					cmLocal.Parameters.Add("@BinID", SqlDbType.Int).Value = drRow("BinID")
					cmLocal.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
					cmLocal.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
					cmLocal.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
					cmLocal.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
					cmLocal.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
					cmLocal.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
					cmLocal.Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
					cmLocal.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
					cmLocal.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
					cmLocal.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
					cmLocal.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
					cmLocal.Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
					cmLocal.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
					' No serial number is generated on this path; the row's BoxSerialNo is stored
					' exactly as given.
					cmLocal.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
					cmLocal.Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
					cmLocal.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
					cmLocal.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
					cmLocal.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
					cmLocal.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
					cmLocal.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
					cmLocal.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
					cmLocal.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")
					' Execute query
					cmLocal.ExecuteNonQuery()
				End Using
				' Close connection
				cnLocal.Close()
			End Using
		Catch ex As Exception
			' Wraps any failure, keeping the original exception as the inner exception.
			Throw (New ApplicationException("clsDbtblBin.Insert: Error inserting record to table ""tblBin"": " & ex.Message, ex))
		End Try
	End Sub
	''' <summary>
	''' Update an existing record in table "tblBin"
	''' </summary>
	''' <param name="drRow">Updated data row</param>
	Friend Shared Sub Update(ByVal drRow As DataRow) 
		Try
			' Compose SQL string
			Const strSQL As String = "UPDATE [tblBin] SET [BinSheetID] = @BinSheetID, [BinDate] = @BinDate, [BinTime] = @BinTime, [BinDestinationID] = @BinDestinationID, [BinBoatID] = @BinBoatID, [BinFishSpeciesID] = @BinFishSpeciesID, [BinProductID] = @BinProductID, [BinTotalWeight] = @BinTotalWeight, [BinTotalCount] = @BinTotalCount, [BinTemperature] = @BinTemperature, [BinAccurateWeight] = @BinAccurateWeight, [BinMix] = @BinMix, [BinSplit] = @BinSplit, [BoxSerialNo] = @BoxSerialNo, [BinMark] = @BinMark, [BinGradeMaxWeight] = @BinGradeMaxWeight, [BinGradeMinWeight] = @BinGradeMinWeight, [BinGraderBay] = @BinGraderBay, [BinPalletID] = @BinPalletID, [BinPalletIDPart] = @BinPalletIDPart, [BinNote] = @BinNote, [BinNewWeight] = @BinNewWeight WHERE [BinID] = @BinID"
			' Open connection to database
			Using cnLocal As New SqlConnection(g_strConnectionString)
				cnLocal.Open()
				' Update record
				Using cmLocal As New SqlCommand(strSQL, cnLocal)
					' Add parameters and values
					cmLocal.Parameters.Add("@BinID", SqlDbType.Int).Value = drRow("BinID")
					cmLocal.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
					cmLocal.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
					cmLocal.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
					cmLocal.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
					cmLocal.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
					cmLocal.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
					cmLocal.Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
					cmLocal.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
					cmLocal.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
					cmLocal.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
					cmLocal.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
					cmLocal.Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
					cmLocal.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
					' Sending BoxSerialNo here is what stores a serial that InsertAutoKeys set
					' only on the row.
					cmLocal.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
					cmLocal.Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
					cmLocal.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
					cmLocal.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
					cmLocal.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
					cmLocal.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
					cmLocal.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
					cmLocal.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
					cmLocal.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")
					' Execute query
					cmLocal.ExecuteNonQuery()
				End Using
				' Close connection
				cnLocal.Close()
			End Using
		Catch ex As Exception
			' A failed update leaves the record unchanged, since the single UPDATE statement
			' either applies as a whole or fails.
			Throw (New ApplicationException("clsDbtblBin.Update: Error updating record in table ""tblBin"": " & ex.Message, ex))
		End Try
	End Sub
    ''' <summary>
    ''' Detaches one bin from its pallet by setting only BinPalletID to NULL, leaving
    ''' BinPalletIDPart and every other column as they are; an unknown intBinID updates no record
    ''' and raises no error.
    ''' </summary>
    Friend Shared Sub RemoveFromPallet(intBinID As Integer)
        Try
            ' Compose SQL string
            Const strSQL As String = "UPDATE [tblBin] SET [BinPalletID] = NULL WHERE [BinID] = @BinID"
            ' Open connection to database
            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                ' Update record
                Using cmLocal As New SqlCommand(strSQL, cnLocal)
                    ' Add parameters and values
                    cmLocal.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID
                    ' Execute query
                    cmLocal.ExecuteNonQuery()
                End Using
                ' Close connection
                cnLocal.Close()
            End Using
        Catch ex As Exception
            ' Errors are wrapped with the original exception as the inner exception, using the
            ' same message text as Update.
            Throw (New ApplicationException("clsDbtblBin.Update: Error updating record in table ""tblBin"": " & ex.Message, ex))
        End Try
    End Sub
End Class
