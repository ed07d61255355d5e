Option Explicit On
Option Strict On
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient

'*********************************************************************************************
'*
'* Class:  clsDbtblBoatTrip
'*
'**********************************************************************************************
'* Summary of clsDbtblBoatTrip:
'* (Data access class for table "tblBoatTrip")
'*
'* Create A Single Record                	- Insert
'* Create A Single Record (Manual keys)  	- InsertManualKeys
'* Update Single Record                  	- Update
'*
'**********************************************************************************************
Partial Friend NotInheritable Class clsDbtblBoatTrip

#Region "Create A Single Record"

	'******************************************************************************************
	'* Procedure:            Insert
	'*
	'* Description:          Insert a single record into table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Insert(intfldBoatTripSheetID,
	'*                        intfldBoatTripBoatID,
	'*                        intfldBoatTripNoPots,
	'*                        sngfldBoatTripMoonPhase,
	'*                        sngfldBoatTripTemp)
	'*
	'*****************************************************************************************
	Friend Shared Sub Insert(
		ByVal intfldBoatTripSheetID As Integer,
		ByVal intfldBoatTripBoatID As Integer,
		ByVal intfldBoatTripNoPots As Integer?,
		ByVal sngfldBoatTripMoonPhase As Single?,
		ByVal sngfldBoatTripTemp As Single?)

		' Columns and VALUES placeholders are listed in the same order. Parameters are bound by
		' name, so the Add calls below may come in any order, but every placeholder needs exactly
		' one Add.
		Dim strSQL As String
		'define the SQL statement
		'INSERT statement
		strSQL = "INSERT INTO [tblBoatTrip] " &
"(" &
"[fldBoatTripSheetID], " &
"[fldBoatTripBoatID], " &
"[fldBoatTripNoPots], " &
"[fldBoatTripMoonPhase], " &
"[fldBoatTripTemp]" &
") " &
 "VALUES " &
"(@fldBoatTripSheetID, " &
"@fldBoatTripBoatID, " &
"@fldBoatTripNoPots, " &
"@fldBoatTripMoonPhase, " &
"@fldBoatTripTemp)"
		' The ThreadAbortException Catch must stay ahead of the general one. The first matching
		' Catch wins, and moving it down would wrap that exception in an ApplicationException.
		Try

			'Database connection is opened and closed for each access.
			'Open a Connection to the db
			Using cnDb As New SqlConnection(g_strConnectionString)
				' g_strConnectionString must hold a usable connection string before this call. A
				' failure to open is wrapped the same way as a failed insert.
				cnDb.Open()
				Using cmdDb As New SqlCommand(strSQL, cnDb)

					'2.Add parameters and set value
					cmdDb.Parameters.Add("@fldBoatTripSheetID", _
						SqlDbType.Int).Value = intfldBoatTripSheetID
					' SheetID and BoatID are plain Integer, so they can never be NULL here. Only
					' the three data columns accept DBNull.
					cmdDb.Parameters.Add("@fldBoatTripBoatID", _
						SqlDbType.Int).Value = intfldBoatTripBoatID
					' Nothing must become DBNull.Value. ADO.NET treats a parameter whose Value is
					' Nothing as not supplied, so the command would fail instead of storing NULL.
					If intfldBoatTripNoPots Is Nothing Then
						cmdDb.Parameters.Add("@fldBoatTripNoPots", _
							SqlDbType.Int).Value = DBNull.Value
					Else
						' Assigning the nullable to Value boxes its underlying Integer, so the
						' column receives the number itself.
						cmdDb.Parameters.Add("@fldBoatTripNoPots", _
							SqlDbType.Int).Value = intfldBoatTripNoPots
					End If
					' SqlDbType.Real is a 4-byte float that matches Single. A value such as 0.1 is
					' stored as its nearest Single, not exactly.
					If sngfldBoatTripMoonPhase Is Nothing Then
						cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
							SqlDbType.Real).Value = DBNull.Value
					Else
						cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
							SqlDbType.Real).Value = sngfldBoatTripMoonPhase
					End If
					If sngfldBoatTripTemp Is Nothing Then
						cmdDb.Parameters.Add("@fldBoatTripTemp", _
							SqlDbType.Real).Value = DBNull.Value
					Else
						cmdDb.Parameters.Add("@fldBoatTripTemp", _
							SqlDbType.Real).Value = sngfldBoatTripTemp
					End If

					'3. Execute the query
					cmdDb.ExecuteNonQuery()
				End Using
				' Dispose at End Using also closes the connection, including when an exception is
				' thrown, so it is closed on every path.
				cnDb.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the INSERT fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Insert: Error inserting " & _
			  "record to table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************
#End Region

#Region "Create A Single Record (Manual keys)"

	'******************************************************************************************
	'* Procedure:            InsertManualKeys
	'*
	'* Description:          Insert a single record into table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.InsertManualKeys(drRow)
	'*
	'*****************************************************************************************
	Friend Shared Sub InsertManualKeys(drRow As clsDrtblBoatTrip)

		' Same column list as Insert. Each placeholder must receive exactly one parameter, and the
		' drRow keys must match these column names.
		Dim strSQL As String
		'define the SQL statement
		'INSERT statement
		strSQL = "INSERT INTO [tblBoatTrip] " &
"(" &
"[fldBoatTripSheetID], " &
"[fldBoatTripBoatID], " &
"[fldBoatTripNoPots], " &
"[fldBoatTripMoonPhase], " &
"[fldBoatTripTemp]" &
") " &
 "VALUES " &
"(@fldBoatTripSheetID, " &
"@fldBoatTripBoatID, " &
"@fldBoatTripNoPots, " &
"@fldBoatTripMoonPhase, " &
"@fldBoatTripTemp)"
		Try

			'Database connection is opened and closed for each access.
			'Open a Connection to the db
			Using cnDb As New SqlConnection(g_strConnectionString)
				' Values come straight from drRow without any Nothing check, so empty fields must
				' already be DBNull.Value.
				cnDb.Open()
				Using cmdDb As New SqlCommand(strSQL, cnDb)

					'2.Add parameters and set value
					cmdDb.Parameters.Add("@fldBoatTripSheetID", _
						SqlDbType.Int).Value = drRow("fldBoatTripSheetID")
					cmdDb.Parameters.Add("@fldBoatTripBoatID", _
						SqlDbType.Int).Value = drRow("fldBoatTripBoatID")
					' Unlike the scalar overloads, this one does no mapping from Nothing to
					' DBNull. Each drRow value is sent exactly as the row returns it, so an empty
					' field must already be DBNull.Value.
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = drRow("fldBoatTripNoPots")
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = drRow("fldBoatTripMoonPhase")
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = drRow("fldBoatTripTemp")

					'3. Execute the query
					cmdDb.ExecuteNonQuery()
				End Using
				cnDb.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the INSERT fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Insert: Error inserting " & _
			  "record to table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            Insert (used for Transaction processing)
	'*
	'* Description:          Insert a single record into table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Insert(cnDb, intfldBoatTripSheetID,
	'*                        intfldBoatTripBoatID,
	'*                        intfldBoatTripNoPots,
	'*                        sngfldBoatTripMoonPhase,
	'*                        sngfldBoatTripTemp)
	'*
	'*****************************************************************************************
	Friend Shared Sub Insert(
		ByVal scConnection As SqlConnection,
		ByVal intfldBoatTripSheetID As Integer,
		ByVal intfldBoatTripBoatID As Integer,
		ByVal intfldBoatTripNoPots As Integer?,
		ByVal sngfldBoatTripMoonPhase As Single?,
		ByVal sngfldBoatTripTemp As Single?)

		' Parameters bind by name, so each placeholder here must be matched by one Add call below.
		Dim strSQL As String
		'define the SQL statement
		'INSERT statement
		strSQL = "INSERT INTO [tblBoatTrip] " &
"(" &
"[fldBoatTripSheetID], " &
"[fldBoatTripBoatID], " &
"[fldBoatTripNoPots], " &
"[fldBoatTripMoonPhase], " &
"[fldBoatTripTemp]" &
") " &
 "VALUES " &
"(@fldBoatTripSheetID, " &
"@fldBoatTripBoatID, " &
"@fldBoatTripNoPots, " &
"@fldBoatTripMoonPhase, " &
"@fldBoatTripTemp)"
		' scConnection must already be open; this routine never opens or closes it. If the
		' connection has a pending local transaction, a command without that transaction fails in
		' ExecuteNonQuery, so use the overload that takes stTransaction instead.
		Try

			'For this type of processing, we expect that
			'connection is already open.
			'Connection is managed by the calling code.
			'This routine assumes the connection is already open.
			Using cmdDb As New SqlCommand(strSQL, scConnection)

				'2.Add parameters and set value
				cmdDb.Parameters.Add("@fldBoatTripSheetID", _
					SqlDbType.Int).Value = intfldBoatTripSheetID
				cmdDb.Parameters.Add("@fldBoatTripBoatID", _
					SqlDbType.Int).Value = intfldBoatTripBoatID
				If intfldBoatTripNoPots Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = intfldBoatTripNoPots
				End If
				If sngfldBoatTripMoonPhase Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = sngfldBoatTripMoonPhase
				End If
				If sngfldBoatTripTemp Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = sngfldBoatTripTemp
				End If

				'3. Execute the query
				cmdDb.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the INSERT fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Insert: Error inserting " & _
			  "record to table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            InsertManualKeys (used in transaction processing)
	'*
	'* Description:          Insert a single record into table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.InsertManualKeys(scConnection, drRow)
	'*
	'*****************************************************************************************
	Friend Shared Sub InsertManualKeys(scConnection As SqlConnection, drRow As clsDrtblBoatTrip)

		Dim strSQL As String
		'define the SQL statement
		'INSERT statement
		strSQL = "INSERT INTO [tblBoatTrip] " &
"(" &
"[fldBoatTripSheetID], " &
"[fldBoatTripBoatID], " &
"[fldBoatTripNoPots], " &
"[fldBoatTripMoonPhase], " &
"[fldBoatTripTemp]" &
") " &
 "VALUES " &
"(@fldBoatTripSheetID, " &
"@fldBoatTripBoatID, " &
"@fldBoatTripNoPots, " &
"@fldBoatTripMoonPhase, " &
"@fldBoatTripTemp)"
		' scConnection must already be open, and it stays open afterwards. Values come straight
		' from drRow, so empty fields must already be DBNull.Value.
		Try

			'Connection is managed by the calling code.
			Using cmdDb As New SqlCommand(strSQL, scConnection)

				'2.Add parameters and set value
				cmdDb.Parameters.Add("@fldBoatTripSheetID", _
					SqlDbType.Int).Value = drRow("fldBoatTripSheetID")
				cmdDb.Parameters.Add("@fldBoatTripBoatID", _
					SqlDbType.Int).Value = drRow("fldBoatTripBoatID")
				cmdDb.Parameters.Add("@fldBoatTripNoPots", _
					SqlDbType.Int).Value = drRow("fldBoatTripNoPots")
				cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
					SqlDbType.Real).Value = drRow("fldBoatTripMoonPhase")
				cmdDb.Parameters.Add("@fldBoatTripTemp", _
					SqlDbType.Real).Value = drRow("fldBoatTripTemp")

				'3. Execute the query
				cmdDb.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the INSERT fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Insert: Error inserting " & _
			  "record to table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            Insert (used in transaction processing)
	'*
	'* Description:          Insert a single record into table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Insert(cnDb, stTransaction,
	'*                        intfldBoatTripSheetID,
	'*                        intfldBoatTripBoatID,
	'*                        intfldBoatTripNoPots,
	'*                        sngfldBoatTripMoonPhase,
	'*                        sngfldBoatTripTemp)
	'*
	'*****************************************************************************************
	Friend Shared Sub Insert(
		ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction,
		ByVal intfldBoatTripSheetID As Integer,
		ByVal intfldBoatTripBoatID As Integer,
		ByVal intfldBoatTripNoPots As Integer?,
		ByVal sngfldBoatTripMoonPhase As Single?,
		ByVal sngfldBoatTripTemp As Single?)

		' Parameters bind by name, so each placeholder here must be matched by one Add call below.
		Dim strSQL As String
		'define the SQL statement
		'INSERT statement
		strSQL = "INSERT INTO [tblBoatTrip] " &
"(" &
"[fldBoatTripSheetID], " &
"[fldBoatTripBoatID], " &
"[fldBoatTripNoPots], " &
"[fldBoatTripMoonPhase], " &
"[fldBoatTripTemp]" &
") " &
 "VALUES " &
"(@fldBoatTripSheetID, " &
"@fldBoatTripBoatID, " &
"@fldBoatTripNoPots, " &
"@fldBoatTripMoonPhase, " &
"@fldBoatTripTemp)"
		' stTransaction must belong to scConnection. Commit and rollback are left to the caller; a
		' failure here is rethrown wrapped, and the open transaction remains for the caller to
		' roll back.
		Try

			'This call uses transaction processing.
			Using cmdDb As New SqlCommand(strSQL,
				scConnection, stTransaction)

				'2.Add parameters and set value
				cmdDb.Parameters.Add("@fldBoatTripSheetID", _
					SqlDbType.Int).Value = intfldBoatTripSheetID
				cmdDb.Parameters.Add("@fldBoatTripBoatID", _
					SqlDbType.Int).Value = intfldBoatTripBoatID
				If intfldBoatTripNoPots Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = intfldBoatTripNoPots
				End If
				If sngfldBoatTripMoonPhase Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = sngfldBoatTripMoonPhase
				End If
				If sngfldBoatTripTemp Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = sngfldBoatTripTemp
				End If

				'3. Execute the query
				cmdDb.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the INSERT fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Insert: Error inserting " & _
			  "record to table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            InsertManualKeys (used in transaction processing)
	'*
	'* Description:          Insert a single record into table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.InsertManualKeys(scConnection, stTransaction, drRow)
	'*
	'*****************************************************************************************
	Friend Shared Sub InsertManualKeys(scConnection As SqlConnection, stTransaction As SqlTransaction, drRow As clsDrtblBoatTrip)

		' Parameters bind by name; each placeholder must get one Add, fed from the drRow field of
		' the same name.
		Dim strSQL As String
		'define the SQL statement
		'INSERT statement
		strSQL = "INSERT INTO [tblBoatTrip] " &
"(" &
"[fldBoatTripSheetID], " &
"[fldBoatTripBoatID], " &
"[fldBoatTripNoPots], " &
"[fldBoatTripMoonPhase], " &
"[fldBoatTripTemp]" &
") " &
 "VALUES " &
"(@fldBoatTripSheetID, " &
"@fldBoatTripBoatID, " &
"@fldBoatTripNoPots, " &
"@fldBoatTripMoonPhase, " &
"@fldBoatTripTemp)"
		' stTransaction must belong to scConnection, and the caller commits or rolls back. drRow
		' values are passed through unchanged, so empty fields must already be DBNull.Value.
		Try

			'This call uses transaction processing. The SqlConnection, SqlTransaction
			'and a Data Transfer Object are passed in as parameters.
			Using cmdDb As New SqlCommand(strSQL,
				scConnection, stTransaction)

				'2.Add parameters and set value
				cmdDb.Parameters.Add("@fldBoatTripSheetID", _
					SqlDbType.Int).Value = drRow("fldBoatTripSheetID")
				cmdDb.Parameters.Add("@fldBoatTripBoatID", _
					SqlDbType.Int).Value = drRow("fldBoatTripBoatID")
				cmdDb.Parameters.Add("@fldBoatTripNoPots", _
					SqlDbType.Int).Value = drRow("fldBoatTripNoPots")
				cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
					SqlDbType.Real).Value = drRow("fldBoatTripMoonPhase")
				cmdDb.Parameters.Add("@fldBoatTripTemp", _
					SqlDbType.Real).Value = drRow("fldBoatTripTemp")

				'3. Execute the query
				cmdDb.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the INSERT fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Insert: Error inserting " & _
			  "record to table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************
#End Region

#Region "Update Single Record"

	'******************************************************************************************
	'* Procedure:            Update
	'*
	'* Description:          Update a single record into table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Update(intfldBoatTripSheetID,
	'*                        intfldBoatTripBoatID,
	'*                        intfldBoatTripNoPots,
	'*                        sngfldBoatTripMoonPhase,
	'*                        sngfldBoatTripTemp)
	'*
	'*****************************************************************************************
	Friend Shared Sub Update(
		ByVal intfldBoatTripSheetID As Integer,
		ByVal intfldBoatTripBoatID As Integer,
		ByVal intfldBoatTripNoPots As Integer?,
		ByVal sngfldBoatTripMoonPhase As Single?,
		ByVal sngfldBoatTripTemp As Single?)

		' The WHERE clause matches on the SheetID and BoatID pair, and neither column appears in
		' SET, so this routine cannot move a row to another key. If no row matches, zero rows
		' change and no error is raised, because the ExecuteNonQuery count is discarded.
		Dim strSQL As String
		'Update statement
		strSQL = "UPDATE [tblBoatTrip] SET " &
"[fldBoatTripNoPots] = @fldBoatTripNoPots, " &
"[fldBoatTripMoonPhase] = @fldBoatTripMoonPhase, " &
"[fldBoatTripTemp] = @fldBoatTripTemp WHERE " &
"[fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = " &
"@fldBoatTripBoatID"
		' The ThreadAbortException Catch must stay above the general one, or that exception would
		' be wrapped like a failed update.
		Try

			'Database connection is opened and closed for each access.
			'Open a Connection to the db
			Using cnDb As New SqlConnection(g_strConnectionString)
				' A failure to open the connection is reported as a failed update, with the
				' original exception kept as the inner exception.
				cnDb.Open()
				Using cmdDb As New SqlCommand(strSQL, cnDb)

					'2.Add parameters and set value
					cmdDb.Parameters.Add("@fldBoatTripSheetID", _
						SqlDbType.Int).Value = intfldBoatTripSheetID
					' The two key values are plain Integer and always supplied. Only the data
					' columns may receive DBNull.
					cmdDb.Parameters.Add("@fldBoatTripBoatID", _
						SqlDbType.Int).Value = intfldBoatTripBoatID
					If intfldBoatTripNoPots Is Nothing Then
						cmdDb.Parameters.Add("@fldBoatTripNoPots", _
							SqlDbType.Int).Value = DBNull.Value
					Else
						cmdDb.Parameters.Add("@fldBoatTripNoPots", _
							SqlDbType.Int).Value = intfldBoatTripNoPots
					End If
					If sngfldBoatTripMoonPhase Is Nothing Then
						cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
							SqlDbType.Real).Value = DBNull.Value
					Else
						cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
							SqlDbType.Real).Value = sngfldBoatTripMoonPhase
					End If
					If sngfldBoatTripTemp Is Nothing Then
						cmdDb.Parameters.Add("@fldBoatTripTemp", _
							SqlDbType.Real).Value = DBNull.Value
					Else
						cmdDb.Parameters.Add("@fldBoatTripTemp", _
							SqlDbType.Real).Value = sngfldBoatTripTemp
					End If

					'3. Execute the query
					cmdDb.ExecuteNonQuery()
				End Using
				' End Using disposes the connection even when ExecuteNonQuery throws, so it is
				' closed on every path.
				cnDb.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the UPDATE fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Update: Error updating " & _
			  "record in table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            Update
	'*
	'* Description:          Update a single record into table "tblBoatTrip" at drow data row
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Update(drrow)
	'*
	'*****************************************************************************************
	Friend Shared Sub Update(drRow As clsDrtblBoatTrip)

		' Only the three data columns are written; the key pair comes from drRow and only selects
		' the row. If no row matches, nothing changes and no error is raised.
		Dim strSQL As String
		'Update statement
		strSQL = "UPDATE [tblBoatTrip] SET " &
"[fldBoatTripNoPots] = @fldBoatTripNoPots, " &
"[fldBoatTripMoonPhase] = @fldBoatTripMoonPhase, " &
"[fldBoatTripTemp] = @fldBoatTripTemp WHERE " &
"[fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = " &
"@fldBoatTripBoatID"
		Try

			'Database connection is opened and closed for each access.
			'Open a Connection to the db
			Using cnDb As New SqlConnection(g_strConnectionString)
				cnDb.Open()
				' Values come straight from drRow without any Nothing check, so empty fields must
				' already be DBNull.Value.
				Using cmdDb As New SqlCommand(strSQL, cnDb)

					'2.Add parameters and set value
					cmdDb.Parameters.Add("@fldBoatTripSheetID", _
						SqlDbType.Int).Value = drRow("fldBoatTripSheetID")
					cmdDb.Parameters.Add("@fldBoatTripBoatID", _
						SqlDbType.Int).Value = drRow("fldBoatTripBoatID")
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = drRow("fldBoatTripNoPots")
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = drRow("fldBoatTripMoonPhase")
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = drRow("fldBoatTripTemp")

					'3. Execute the query
					cmdDb.ExecuteNonQuery()
				End Using
				cnDb.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the UPDATE fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Update: Error updating " & _
			  "record in table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            Update single record
	'*
	'* Description:          Update a single record from table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Update(intfldBoatTripSheetID,
	'*                        intfldBoatTripBoatID,
	'*                        spParam1, spParam2, ...)
	'*
	'*****************************************************************************************
	Friend Shared Sub Update(ByVal intfldBoatTripSheetID As Integer,
		ByVal intfldBoatTripBoatID As Integer,
	ByVal ParamArray aspParams() As SqlParameter)
		Dim strSQL As String
		' The SET list is built only from the parameters passed in, so the text after each '@'
		' must be the column name itself: a parameter named "@fldBoatTripTemp" becomes
		' "[fldBoatTripTemp] = @fldBoatTripTemp". If no parameters are passed, the statement reads
		' "SET  WHERE" and fails when executed.
		Dim aListParam As New List(Of String)
		' Both Catch blocks cover the name check as well as the database work. The
		' ThreadAbortException Catch must stay first so it is rethrown unwrapped.
		Try
			'Create a list with the parameters passed in.
			For Each spPrm As SqlParameter In aspParams
				'2.Make sure parameter names have a leading '@'.
				If spPrm.ParameterName.StartsWith("@") = False Then
					' This exception is raised inside the Try, so the general Catch below wraps it
					' again. Callers receive an "Error updating record" ApplicationException whose
					' message also contains this text.
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " &
							spPrm.ParameterName)
				Else
					'Assemble the SQL Update statement.
					aListParam.Add("[" & spPrm.ParameterName.TrimStart("@"c) &
						"] = " & spPrm.ParameterName)
				End If
			Next

			'define the SQL statement
			strSQL = "UPDATE [tblBoatTrip] SET " &
			 String.Join(", ", aListParam.ToArray) &
			 " WHERE " & "[fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"

			'Database connection is opened and closed for each access.
			'Open a Connection to the db
			Using cnDb As New SqlConnection(g_strConnectionString)
				' Opening happens only after the SET list has been checked, so a parameter missing
				' its leading '@' fails before any connection is made.
				cnDb.Open()
				Using cmdDb As New SqlCommand(strSQL, cnDb)
					'Add parameters/values defining the key.
					cmdDb.Parameters.Add("@fldBoatTripSheetID", _
						SqlDbType.Int).Value = intfldBoatTripSheetID
					' The key parameters are added before the caller's parameters, and the WHERE
					' clause refers to them by these exact names.
					cmdDb.Parameters.Add("@fldBoatTripBoatID", _
						SqlDbType.Int).Value = intfldBoatTripBoatID
					' The caller's SqlParameter objects are added to this command's collection. A
					' parameter that already belongs to another command's collection makes
					' AddRange throw, so each call needs its own parameter objects.
					cmdDb.Parameters.AddRange(aspParams)
					cmdDb.ExecuteNonQuery()
				End Using
				cnDb.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the UPDATE fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Update: Error updating " & _
			 "record in table ""tblBoatTrip"": " &
			 ex.Message, ex)
		End Try
	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            Update (used in transaction processing)
	'*
	'* Description:          Update a single record for table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Update(scConnection,
	'*                        intfldBoatTripSheetID,
	'*                        intfldBoatTripBoatID,
	'*                        intfldBoatTripNoPots,
	'*                        sngfldBoatTripMoonPhase,
	'*                        sngfldBoatTripTemp)
	'*
	'*****************************************************************************************
	Friend Shared Sub Update(
		ByVal scConnection As SqlConnection,
		ByVal intfldBoatTripSheetID As Integer,
		ByVal intfldBoatTripBoatID As Integer,
		ByVal intfldBoatTripNoPots As Integer?,
		ByVal sngfldBoatTripMoonPhase As Single?,
		ByVal sngfldBoatTripTemp As Single?)

		' The key pair only selects the row and is never changed. When no row matches, the update
		' silently affects zero rows. scConnection must be open and is left open.
		Dim strSQL As String
		'Update statement
		strSQL = "UPDATE [tblBoatTrip] SET " &
"[fldBoatTripNoPots] = @fldBoatTripNoPots, " &
"[fldBoatTripMoonPhase] = @fldBoatTripMoonPhase, " &
"[fldBoatTripTemp] = @fldBoatTripTemp WHERE " &
"[fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = " &
"@fldBoatTripBoatID"
		' scConnection must be open. A connection with a pending local transaction rejects this
		' command, because no transaction is attached to it.
		Try

			'No Need to open and close connection. This call uses an existing
			'connection. Connection is managed by the calling code.
			Using cmdDb As New SqlCommand(strSQL, scConnection)

				'2.Add parameters and set value
				cmdDb.Parameters.Add("@fldBoatTripSheetID", _
					SqlDbType.Int).Value = intfldBoatTripSheetID
				cmdDb.Parameters.Add("@fldBoatTripBoatID", _
					SqlDbType.Int).Value = intfldBoatTripBoatID
				If intfldBoatTripNoPots Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripNoPots", _
						SqlDbType.Int).Value = intfldBoatTripNoPots
				End If
				If sngfldBoatTripMoonPhase Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
						SqlDbType.Real).Value = sngfldBoatTripMoonPhase
				End If
				If sngfldBoatTripTemp Is Nothing Then
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = DBNull.Value
				Else
					cmdDb.Parameters.Add("@fldBoatTripTemp", _
						SqlDbType.Real).Value = sngfldBoatTripTemp
				End If

				'3. Execute the query
				cmdDb.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the UPDATE fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Update: Error updating " & _
			  "record in table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            Update (used in transaction processing)
	'*
	'* Description:          Update a single record for table "tblBoatTrip"
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Update(scConnection, drRow)
	'*
	'*****************************************************************************************
	Friend Shared Sub Update(scConnection As SqlConnection, drRow As clsDrtblBoatTrip)

		' The key pair from drRow only selects the row. When no row matches, zero rows change
		' without an error. scConnection must be open and stays open.
		Dim strSQL As String
		'Update statement
		strSQL = "UPDATE [tblBoatTrip] SET " &
"[fldBoatTripNoPots] = @fldBoatTripNoPots, " &
"[fldBoatTripMoonPhase] = @fldBoatTripMoonPhase, " &
"[fldBoatTripTemp] = @fldBoatTripTemp WHERE " &
"[fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = " &
"@fldBoatTripBoatID"
		' scConnection must be open. A connection with a pending local transaction rejects this
		' command, because no transaction is attached to it.
		Try

			'No Need to open and close connection. This call uses an existing
			'connection. Connection is managed by the calling code.
			Using cmdDb As New SqlCommand(strSQL, scConnection)

				'2.Add parameters and set value
				cmdDb.Parameters.Add("@fldBoatTripSheetID", _
					SqlDbType.Int).Value = drRow("fldBoatTripSheetID")
				cmdDb.Parameters.Add("@fldBoatTripBoatID", _
					SqlDbType.Int).Value = drRow("fldBoatTripBoatID")
				cmdDb.Parameters.Add("@fldBoatTripNoPots", _
					SqlDbType.Int).Value = drRow("fldBoatTripNoPots")
				cmdDb.Parameters.Add("@fldBoatTripMoonPhase", _
					SqlDbType.Real).Value = drRow("fldBoatTripMoonPhase")
				cmdDb.Parameters.Add("@fldBoatTripTemp", _
					SqlDbType.Real).Value = drRow("fldBoatTripTemp")

				'3. Execute the query
				cmdDb.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the UPDATE fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Update: Error updating " & _
			  "record in table ""tblBoatTrip"": " & ex.Message, ex)

		End Try

	End Sub
	'*
	'*****************************************************************************************

	'******************************************************************************************
	'* Procedure:            Update (used in transaction processing)
	'*
	'* Description:          Update a single record from table "tblBoatTrip" using
	'*                        an existing connection
	'*
	'* Example:
	'*                       clsDbtblBoatTrip.Update(scConnection,
	'*                        intfldBoatTripSheetID,
	'*                        intfldBoatTripBoatID,
	'*                        spParam1, spParam2, ...)
	'*
	'*****************************************************************************************
	Friend Shared Sub Update(
	ByVal scConnection As SqlConnection,
	ByVal intfldBoatTripSheetID As Integer,
	ByVal intfldBoatTripBoatID As Integer,
	ByVal ParamArray aspParams() As SqlParameter)
		Dim strSQL As String
		' The text after each '@' is used as the column name, so "@fldBoatTripNoPots" becomes
		' "[fldBoatTripNoPots] = @fldBoatTripNoPots". If no parameters are passed, the SET list is
		' empty and the statement fails when executed.
		Dim aListParam As New List(Of String)
		' scConnection must already be open and is not closed here. If it has a pending local
		' transaction, this command carries no transaction and ExecuteNonQuery fails.
		Try

			'Create a list with the parameters passed in.
			For Each spPrm As SqlParameter In aspParams
				'2.Make sure parameter names have a leading '@'.
				If spPrm.ParameterName.StartsWith("@") = False Then
					' This exception is raised inside the Try, so callers receive it wrapped in
					' the general "Error updating record" ApplicationException.
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " &
							spPrm.ParameterName)
				Else
					'Assembe the SQL Update statement.
					aListParam.Add("[" & spPrm.ParameterName.TrimStart("@"c) &
						"] = " & spPrm.ParameterName)
				End If
			Next
			'define the SQL statement
			strSQL = "UPDATE [tblBoatTrip] SET " &
			 String.Join(", ", aListParam.ToArray) &
			 " WHERE " & "[fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"

			'No Need to open and close connection. This call uses an existing
			'connection. Connection is managed by the calling code.
			Using cmdDb As New SqlCommand(strSQL, scConnection)

				'Add parameters/values defining the key.
				cmdDb.Parameters.Add("@fldBoatTripSheetID", _
					SqlDbType.Int).Value = intfldBoatTripSheetID
				' The key parameters are added before the caller's, and the WHERE clause refers to
				' them by these exact names.
				cmdDb.Parameters.Add("@fldBoatTripBoatID", _
					SqlDbType.Int).Value = intfldBoatTripBoatID
				' The caller's SqlParameter objects become part of this command's collection. A
				' parameter that already belongs to another command's collection makes AddRange
				' throw.
				cmdDb.Parameters.AddRange(aspParams)
				cmdDb.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException
			'DON'T display an error message. This type of exception gets thrown as part of Response.Redirect
			'statements. We don't need to know about it.
			Throw

		Catch ex As Exception
			'This code runs if the UPDATE fails.
			Throw New ApplicationException( _
			 "clsDbtblBoatTrip.Update: Error updating " &
			 "record in table ""tblBoatTrip"": " &
			 ex.Message, ex)
		End Try

	End Sub

	'*
	'*****************************************************************************************

#End Region

End Class
'*
'*********************************************************************************************
'* End Class: clsDbtblBoatTrip
'*********************************************************************************************
