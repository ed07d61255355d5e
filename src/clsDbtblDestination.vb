' Writes single rows to the SQL Server table tblDestination through parameterized commands:
' inserts, plus an update keyed by DestinationID. Each insert comes in three forms that differ
' only in who owns the connection. One form opens and disposes its own connection from
' g_strConnectionString, one runs on an open connection the caller supplies, and one also enlists
' the caller's transaction. Auto-key variants let the database assign DestinationID and read it
' back with SELECT @@Identity on the same connection, then either return it or write it into the
' passed row; manual-key variants send an explicit DestinationID by wrapping the INSERT in SET
' IDENTITY_INSERT ON and OFF. Every method lets a thread abort pass through unchanged and wraps
' any other failure in an ApplicationException that carries the original message and keeps the
' original as InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblDestination

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Function Insert(strDestinationName As String, blnDestinationLocal As Boolean?, blnDestinationStock As Boolean?, intDestinationWeightResolution As Integer) As Integer

		' Inserts one row with a database-assigned key on a private connection and returns the new
		' DestinationID. The insert and the identity query run as two commands on the same open
		' connection, which is what lets SELECT @@Identity see the value just generated; nothing
		' else is sent on that connection between them.
		Dim strInsert As String

		' The Try also covers creating and opening the connection, so a bad connection string or
		' an unreachable server surfaces as the same wrapped ApplicationException as a failed
		' INSERT.
		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "INSERT INTO [tblDestination] ([DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution)"

			' The Using block disposes, and thereby closes, the connection on every exit path,
			' including when an exception leaves through the Catch blocks below.
			Using scConnection As New SqlConnection(g_strConnectionString)
				' open connection to database 
				scConnection.Open()

				' Insert record into table "tblDestination" 
				Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
					' Fill command parameters by value 
					If strDestinationName Is Nothing Then
						' SqlClient treats a parameter whose Value is Nothing as not supplied and
						' the command then fails, so a missing name has to be sent as DBNull.Value
						' to store SQL NULL.
						cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
					End If
					If Not (blnDestinationLocal.HasValue) Then
						' A Boolean? without a value is sent as DBNull.Value and stores NULL in
						' the bit column.
						cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
					Else
						' Boxing a Boolean? that has a value yields the plain Boolean, so True is
						' sent as bit 1 and False as bit 0; for example Insert("Dock", Nothing,
						' True, 5) sends NULL, 1 and 5 for the last three parameters.
						cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
					End If
					If Not (blnDestinationStock.HasValue) Then
						cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
					End If
					' The weight resolution is a plain Integer, so this overload always sends a
					' value for it and cannot store NULL there; zero and negative numbers are
					' passed as given.
					cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution

					' Execute command 
					cmdToExecute.ExecuteNonQuery()
				End Using

				' Retrieve ID of the row just inserted 
				Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)
					' @@Identity comes back as a numeric value boxed as Decimal, so CInt narrows
					' it to the Integer result; a generated key of 42 arrives as 42D and is
					' returned as 42. Assigning to the function name sets the result without
					' leaving the method, so the Using blocks still dispose the command and
					' connection.
					Insert = CInt(cmdToExecute.ExecuteScalar())
				End Using

				' close database connection 
				scConnection.Close()
			End Using

		Catch exSql As Threading.ThreadAbortException
			' A bare Throw rethrows the ThreadAbortException with its stack intact, keeping it out
			' of the general handler below so it is not wrapped.
			Throw
		Catch ExSys As Exception
			' Any other exception, a SqlException included, is wrapped; its message is appended to
			' this text and the original stays reachable as InnerException.
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Function

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub Insert(intDestinationID As Integer, strDestinationName As String, blnDestinationLocal As Boolean?, blnDestinationStock As Boolean?, intDestinationWeightResolution As Integer)

		' Inserts one row with a caller-chosen DestinationID on a private connection. The batch
		' turns IDENTITY_INSERT on for tblDestination, inserts with the explicit key and turns the
		' setting off again, because SQL Server rejects explicit values for an identity column
		' unless that setting is on for the session. Sending all three statements as one command
		' keeps them on one session, and no key is read back because the caller supplied it.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "SET IDENTITY_INSERT [tblDestination] ON; INSERT INTO [tblDestination] ([DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationID, @DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution); SET IDENTITY_INSERT [tblDestination] OFF"

			' The connection is private to this call, so the IDENTITY_INSERT setting never
			' outlives the batch on a connection anyone else uses.
			Using scConnection As New SqlConnection(g_strConnectionString)
				' open connection to database 
				scConnection.Open()

				' Insert record into table "tblDestination" 
				Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
					' Fill command parameters by value 
					cmdToExecute.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
					' The name and the two flags follow the same Nothing-to-DBNull rules as in the
					' auto-key Insert, so a missing value stores NULL instead of failing as an
					' unsupplied parameter.
					If strDestinationName Is Nothing Then
						cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
					End If
					If Not (blnDestinationLocal.HasValue) Then
						cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
					End If
					If Not (blnDestinationStock.HasValue) Then
						cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
					End If
					cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution

					' Execute command 
					cmdToExecute.ExecuteNonQuery()
				End Using

				' close database connection 
				scConnection.Close()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub InsertAutoKeys(drRow As clsDbtblDestination.clsDrtblDestination)

		' Inserts the values held in a clsDrtblDestination row, then writes the database-assigned
		' key back into that row's DestinationID field, so the caller sees the new ID on the
		' object it passed in. Any DestinationID already in the row is left out of the INSERT and
		' overwritten afterwards.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "INSERT INTO [tblDestination] ([DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution)"

			Using scConnection As New SqlConnection(g_strConnectionString)
				' open connection to database 
				scConnection.Open()

				' Insert record into table "tblDestination" 
				Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
					' Fill command parameters by value 
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
					' Field values go into the parameters as stored, with no Nothing check, so a
					' missing value must already be held in the row as DBNull.Value; conversion to
					' bit and int happens in SqlClient when the command runs.
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
					cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")

					' Execute command 
					cmdToExecute.ExecuteNonQuery()
				End Using

				' Retrieve ID of the row just inserted 
				Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)
					' The value from ExecuteScalar is stored as returned, without CInt, so any
					' conversion to the field's type is left to the row's indexer.
					drRow("DestinationID") = cmdToExecute.ExecuteScalar()
				End Using

				' close database connection 
				scConnection.Close()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			' This wrapper names InsertAutoKeys in its message, which sets it apart from the other
			' insert variants' text.
			Throw New System.ApplicationException("clsDbtblDestination.InsertAutoKeys: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub InsertManualKeys(drRow As clsDbtblDestination.clsDrtblDestination)

		' Row-based insert that takes the key from the row's DestinationID and runs inside the
		' same IDENTITY_INSERT ON and OFF batch as the explicit-key Insert. Nothing is read back
		' and the row object is left unchanged.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "SET IDENTITY_INSERT [tblDestination] ON; INSERT INTO [tblDestination] ([DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationID, @DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution); SET IDENTITY_INSERT [tblDestination] OFF"

			Using scConnection As New SqlConnection(g_strConnectionString)
				' open connection to database 
				scConnection.Open()

				' Insert record into table "tblDestination" 
				Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
					' Fill command parameters by value 
					cmdToExecute.Parameters.Add("@DestinationID", SqlDbType.Int).Value = drRow("DestinationID")
					' As in InsertAutoKeys, row values go straight into the parameters, so missing
					' values must already be DBNull.Value in the row.
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
					cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")

					' Execute command 
					cmdToExecute.ExecuteNonQuery()
				End Using

				' close database connection 
				scConnection.Close()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Function Insert(scConnection As SqlConnection, strDestinationName As String, blnDestinationLocal As Boolean?, blnDestinationStock As Boolean?, intDestinationWeightResolution As Integer) As Integer

		' Same auto-key insert as the first overload, but on a connection the caller owns. It must
		' already be open, because ExecuteNonQuery fails on a closed connection, and it is left
		' open afterwards. The identity read follows the insert directly on that same session.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "INSERT INTO [tblDestination] ([DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution)"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
				' Fill command parameters by value 
				If strDestinationName Is Nothing Then
					' Nothing-to-DBNull mapping as in the private-connection overload; the flags
					' below use the same HasValue test.
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
				End If
				If Not (blnDestinationLocal.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
				End If
				If Not (blnDestinationStock.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
				End If
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

			' Retrieve ID of the row just inserted 
			Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)
				' Reads the key on the caller's connection; a different connection would be a
				' different session and would not see this insert's identity value. The boxed
				' Decimal is narrowed with CInt as in the first overload.
				Insert = CInt(cmdToExecute.ExecuteScalar())
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Function

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub Insert(scConnection As SqlConnection, intDestinationID As Integer, strDestinationName As String, blnDestinationLocal As Boolean?, blnDestinationStock As Boolean?, intDestinationWeightResolution As Integer)

		' Explicit-key insert on the caller's open connection. IDENTITY_INSERT is a session
		' setting, and SQL Server allows it on for only one table per session at a time, so
		' turning it off at the end of the batch returns the caller's session to normal for later
		' inserts into other tables.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "SET IDENTITY_INSERT [tblDestination] ON; INSERT INTO [tblDestination] ([DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationID, @DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution); SET IDENTITY_INSERT [tblDestination] OFF"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
				' Fill command parameters by value 
				cmdToExecute.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
				' Null handling matches the other overloads; only the explicit DestinationID
				' differs from the auto-key form.
				If strDestinationName Is Nothing Then
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
				End If
				If Not (blnDestinationLocal.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
				End If
				If Not (blnDestinationStock.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
				End If
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub InsertAutoKeys(scConnection As SqlConnection, drRow As clsDbtblDestination.clsDrtblDestination)

		' Row-based auto-key insert on the caller's open connection; the new key is written into
		' drRow("DestinationID") and the connection stays open for the caller.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "INSERT INTO [tblDestination] ([DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution)"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
				' Fill command parameters by value 
				cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
				cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
				cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

			' Retrieve ID of the row just inserted 
			Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)
				' Stored unconverted, as in the private-connection InsertAutoKeys.
				drRow("DestinationID") = cmdToExecute.ExecuteScalar()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.InsertAutoKeys: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub InsertManualKeys(scConnection As SqlConnection, drRow As clsDbtblDestination.clsDrtblDestination)

		' Row-based explicit-key insert on the caller's open connection, reading DestinationID
		' from the row inside the IDENTITY_INSERT ON and OFF batch.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "SET IDENTITY_INSERT [tblDestination] ON; INSERT INTO [tblDestination] ([DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationID, @DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution); SET IDENTITY_INSERT [tblDestination] OFF"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
				' Fill command parameters by value 
				cmdToExecute.Parameters.Add("@DestinationID", SqlDbType.Int).Value = drRow("DestinationID")
				cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
				cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
				cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Function Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, strDestinationName As String, blnDestinationLocal As Boolean?, blnDestinationStock As Boolean?, intDestinationWeightResolution As Integer) As Integer

		' Auto-key insert that runs inside the caller's transaction. When a connection has a
		' pending local transaction, SqlClient requires every command on it to carry that
		' transaction, so both the INSERT and the @@Identity query are built with stTransaction.
		' Whether the row is kept is decided by the caller's commit or rollback.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "INSERT INTO [tblDestination] ([DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution)"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
				' Fill command parameters by value 
				If strDestinationName Is Nothing Then
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
				End If
				If Not (blnDestinationLocal.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
				End If
				If Not (blnDestinationStock.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
				End If
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

			' Retrieve ID of the row just inserted 
			Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The key is read inside the same transaction, so if the caller later rolls back,
				' the returned ID no longer refers to a stored row.
				Insert = CInt(cmdToExecute.ExecuteScalar())
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Function

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, intDestinationID As Integer, strDestinationName As String, blnDestinationLocal As Boolean?, blnDestinationStock As Boolean?, intDestinationWeightResolution As Integer)

		' Explicit-key insert inside the caller's transaction; the whole IDENTITY_INSERT batch
		' runs as part of it, so a rollback also undoes the inserted row.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "SET IDENTITY_INSERT [tblDestination] ON; INSERT INTO [tblDestination] ([DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationID, @DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution); SET IDENTITY_INSERT [tblDestination] OFF"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
				' Fill command parameters by value 
				cmdToExecute.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
				If strDestinationName Is Nothing Then
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
				End If
				If Not (blnDestinationLocal.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
				End If
				If Not (blnDestinationStock.HasValue) Then
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
				End If
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub InsertAutoKeys(scConnection As SqlConnection, stTransaction As SqlTransaction, drRow As clsDbtblDestination.clsDrtblDestination)

		' Row-based auto-key insert inside the caller's transaction. The key is written into the
		' row at once, before the caller commits, so after a rollback the row object still holds
		' an ID that is not in the table.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "INSERT INTO [tblDestination] ([DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution)"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
				' Fill command parameters by value 
				cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
				cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
				cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

			' Retrieve ID of the row just inserted 
			Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' Carries stTransaction for the same reason as the INSERT command above.
				drRow("DestinationID") = cmdToExecute.ExecuteScalar()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.InsertAutoKeys: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Insert new Row(s) into Table tblDestination   
	''' </summary>   
	Friend Shared Sub InsertManualKeys(scConnection As SqlConnection, stTransaction As SqlTransaction, drRow As clsDbtblDestination.clsDrtblDestination)

		' Row-based explicit-key insert inside the caller's transaction, with the key read from
		' the row and IDENTITY_INSERT switched on and off within the same batch.
		Dim strInsert As String

		Try

			' SQL command to insert records into table "tblDestination" 
			strInsert = "SET IDENTITY_INSERT [tblDestination] ON; INSERT INTO [tblDestination] ([DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) " &
			"VALUES (@DestinationID, @DestinationName, @DestinationLocal, @DestinationStock, @DestinationWeightResolution); SET IDENTITY_INSERT [tblDestination] OFF"

			' Insert record into table "tblDestination" 
			Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
				' Fill command parameters by value 
				cmdToExecute.Parameters.Add("@DestinationID", SqlDbType.Int).Value = drRow("DestinationID")
				cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
				cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
				cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
				cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")

				' Execute command 
				cmdToExecute.ExecuteNonQuery()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			Throw New System.ApplicationException("clsDbtblDestination.Insert: Error inserting record to table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

	''' <summary>   
	''' Update an existing Row in Table tblDestination (identified by the Table's Primary Key)  
	''' </summary>   
	Friend Shared Sub Update(intDestinationID As Integer, strDestinationName As String, blnDestinationLocal As Boolean?, blnDestinationStock As Boolean?, intDestinationWeightResolution As Integer)

		' SQL command to update selected record in table "tblDestination" 
		Dim strUpdate As String

		' Overwrites all four data columns of the row whose DestinationID matches, on a private
		' connection. The row count from ExecuteNonQuery is discarded, so an ID that matches no
		' row changes nothing and raises no error.
		Try

			strUpdate = "UPDATE [tblDestination] SET [DestinationName] = @DestinationName, [DestinationLocal] = @DestinationLocal, [DestinationStock] = @DestinationStock, [DestinationWeightResolution] = @DestinationWeightResolution " &
			"WHERE [DestinationID] = @DestinationID"

			' The private connection is disposed on every exit path, as in the Insert overloads.
			Using scConnection As New SqlConnection(g_strConnectionString)
				' open connection to database 
				scConnection.Open()

				' Update selected record in table "tblDestination" 
				Using cmdToExecute As SqlCommand = New SqlCommand(strUpdate, scConnection)
					' Fill command parameters by value 
					cmdToExecute.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
					' Nothing maps to NULL here too, so passing Nothing clears the stored name
					' rather than keeping the old value; a Boolean? without a value likewise
					' clears its flag.
					If strDestinationName Is Nothing Then
						cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
					End If
					If Not (blnDestinationLocal.HasValue) Then
						cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
					End If
					If Not (blnDestinationStock.HasValue) Then
						cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
					Else
						cmdToExecute.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
					End If
					' The weight resolution is always overwritten with the given Integer, as no
					' Nothing case exists for it.
					cmdToExecute.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution

					' Execute command 
					cmdToExecute.ExecuteNonQuery()
				End Using

				' close database connection 
				scConnection.Close()
			End Using

		Catch exSql As Threading.ThreadAbortException
			Throw
		Catch ExSys As Exception
			' Failures are wrapped with an Update message, keeping the original exception as
			' InnerException.
			Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & ExSys.Message, ExSys)
		End Try

    End Sub

End Class
