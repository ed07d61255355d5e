Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbtblPallets

#Region "Insert Command Functions"

#Region "Without Transaction"
	'''<summary> Creates and executes parameterized query to insert a record into table [tblPallets]</summary>
	'''<param name="intPalletID">Value for database field [PalletID], type [int]</param>
	'''<param name="intPalletDestinationID">Nullable Value for database field [PalletDestinationID], type [int] </param>
	'''<param name="intPalletFishSpeciesID">Nullable Value for database field [PalletFishSpeciesID], type [int] </param>
	'''<param name="strPalletFishSpecies">Value for database field [PalletFishSpecies], type [nvarchar]</param>
	'''<param name="intPalletProductID">Nullable Value for database field [PalletProductID], type [int] </param>
	'''<param name="sngPalletMinWeight">Nullable Value for database field [PalletMinWeight], type [real] </param>
	'''<param name="sngPalletMaxWeight">Nullable Value for database field [PalletMaxWeight], type [real] </param>
	'''<param name="dtPalletDate">Nullable Value for database field [PalletDate], type [datetime2] </param>
	'''<param name="dtPalletTime">Nullable Value for database field [PalletTime], type [datetime2] </param>
	'''<param name="blnPalletFinished">Nullable Value for database field [PalletFinished], type [bit] </param>
	'''<param name="intPalletStatus">Nullable Value for database field [PalletStatus], type [int] </param>
	'''<param name="blnPalletSelect">Nullable Value for database field [PalletSelect], type [bit] </param>
    Friend Shared Sub Insert(ByVal intPalletID As Integer, ByVal intPalletDestinationID As Nullable(Of Integer), ByVal intPalletFishSpeciesID As Nullable(Of Integer), ByVal strPalletFishSpecies As String, ByVal intPalletProductID As Nullable(Of Integer), ByVal sngPalletMinWeight As Nullable(Of Single), ByVal sngPalletMaxWeight As Nullable(Of Single), ByVal dtPalletDate As Nullable(Of Date), ByVal dtPalletTime As Nullable(Of Date), ByVal blnPalletFinished As Nullable(Of Boolean), ByVal intPalletStatus As Nullable(Of Integer), ByVal blnPalletSelect As Nullable(Of Boolean))
		' This overload opens and closes its own connection and is not tied to any SqlTransaction
		' of the caller. When this row must be saved or dropped together with other writes, use
		' the overload that takes scConnection and stTransaction.
		Try
			' Values go in as named parameters and are never joined into the SQL text. SqlClient
			' matches them by name, so the order of the Parameters.Add calls below need not follow
			' the VALUES list. Every placeholder needs a parameter with exactly the same name, or
			' the command fails when it runs.
			Dim strSQL As String = "INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, @PalletDestinationID, @PalletFishSpeciesID, @PalletFishSpecies, @PalletProductID, @PalletMinWeight, @PalletMaxWeight, @PalletDate, @PalletTime, @PalletFinished, @PalletStatus, @PalletSelect)"
			' g_strConnectionString must hold a usable connection string before the first call.
			' The connection lives only for this one insert.
			Using cnDatabase As New SqlClient.SqlConnection(g_strConnectionString)
				cnDatabase.Open()
				Using scCommand As New SqlClient.SqlCommand(strSQL, cnDatabase)
					With scCommand
                        ' PalletID is not nullable and is always sent. The key comes from the
                        ' caller, and this command asks the database for none.
                        .Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                        ' Setting optional parameters
                        ' Parameter: Int
                        If intPalletDestinationID Is Nothing OrElse Not intPalletDestinationID.HasValue Then
                            ' SqlClient does not send a parameter whose Value is Nothing, and the
                            ' command then fails for want of it. DBNull.Value is what stores NULL.
                            ' Either test being true sends NULL, so a Nullable with no value never
                            ' reaches CType.
                            .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            ' Zero counts as a value here, not as missing. An ID of 0 is stored as
                            ' 0, and only an empty Nullable gives NULL.
                            .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = CType(intPalletDestinationID, Integer)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Int
                        If intPalletFishSpeciesID Is Nothing OrElse Not intPalletFishSpeciesID.HasValue Then
                            .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = CType(intPalletFishSpeciesID, Integer)
                        End If
                        ' Setting optional parameters
                        ' Parameter: VarString
                        If strPalletFishSpecies Is Nothing Then
                            .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            ' NVarChar is added with no size, so SqlClient takes the size from the
                            ' string's length. The column's own limit is what decides whether a
                            ' long name is accepted.
                            .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = strPalletFishSpecies
                        End If
                        ' Setting optional parameters
                        ' Parameter: Int
                        If intPalletProductID Is Nothing OrElse Not intPalletProductID.HasValue Then
                            .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = CType(intPalletProductID, Integer)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Float
                        If sngPalletMinWeight Is Nothing OrElse Not sngPalletMinWeight.HasValue Then
                            ' Real is the 4-byte SQL float that matches Single, so a weight such
                            ' as 12.5 is stored as 12.5. Nothing here checks that the minimum is
                            ' at or below the maximum, or that either is positive.
                            .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = CType(sngPalletMinWeight, Single)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Float
                        If sngPalletMaxWeight Is Nothing OrElse Not sngPalletMaxWeight.HasValue Then
                            .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = CType(sngPalletMaxWeight, Single)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Date
                        If dtPalletDate Is Nothing OrElse Not dtPalletDate.HasValue Then
                            ' DateTime2 accepts the whole Date range from year 1, so an early
                            ' value such as Date.MinValue is stored without the range error the
                            ' older datetime type would raise.
                            .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = CType(dtPalletDate, Date)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Date
                        If dtPalletTime Is Nothing OrElse Not dtPalletTime.HasValue Then
                            ' PalletTime is sent as a full DateTime2, so the date part of
                            ' dtPalletTime is stored along with the time. A reader that wants only
                            ' the time must drop that date part itself.
                            .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = CType(dtPalletTime, Date)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Bit
                        If blnPalletFinished Is Nothing OrElse Not blnPalletFinished.HasValue Then
                            .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = DBNull.Value
                        Else
                            ' False is a value: it is stored as bit 0, while an empty Nullable
                            ' stores NULL. Readers must treat NULL and 0 as different states.
                            .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = CType(blnPalletFinished, Boolean)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Int
                        If intPalletStatus Is Nothing OrElse Not intPalletStatus.HasValue Then
                            ' A status of 0 is stored as 0. Only an empty Nullable leaves the
                            ' column NULL.
                            .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = CType(intPalletStatus, Integer)
                        End If
                        ' Setting optional parameters
                        ' Parameter: Bit
                        If blnPalletSelect Is Nothing OrElse Not blnPalletSelect.HasValue Then
                            .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = CType(blnPalletSelect, Boolean)
                        End If

                        ' The returned row count is not checked. A rejected insert shows up as an
                        ' exception from this call, which the Catch below wraps.
                        .ExecuteNonQuery()
					End With
				End Using
				' Close is reached only on success. When an exception is thrown, End Using still
				' closes the connection.
				cnDatabase.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' A thread abort is rethrown as it is, so it keeps its own type and is never turned
			' into an ApplicationException.
			Throw
		Catch ex As System.Exception
			' Every other failure, SqlException included, reaches the caller as an
			' ApplicationException with the original kept as InnerException. The SQL error number
			' is found only on that InnerException.
			Throw New System.ApplicationException("clsDbtblPallets.Insert: Error inserting record to table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub
	'''<summary>Creates and executes parameterized query to insert a record into table [tblPallets]</summary>
	'''<param name="drRow">Data row of type clsDrtblPallets</param>
	Friend Shared Sub InsertManualKeys(ByVal drRow As clsDrtblPallets)
		' Every value is read from drRow by column name and passed on unchanged. Unlike Insert,
		' this method does not turn Nothing into DBNull.Value, so each column must already hold
		' either a value or DBNull.Value.
		Try
			Dim strSQL As String = "INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, @PalletDestinationID, @PalletFishSpeciesID, @PalletFishSpecies, @PalletProductID, @PalletMinWeight, @PalletMaxWeight, @PalletDate, @PalletTime, @PalletFinished, @PalletStatus, @PalletSelect)"
			Using cnDatabase As New SqlClient.SqlConnection(g_strConnectionString)
				cnDatabase.Open()
				Using scCommand As New SqlClient.SqlCommand(strSQL, cnDatabase)
					With scCommand
                        ' With Option Strict Off, the Object read from drRow goes into Value with
                        ' no cast. A value that does not fit the parameter type only fails when
                        ' ExecuteNonQuery runs.
                        .Parameters.Add("@PalletID", SqlDbType.Int).Value = drRow("PalletID")
                        .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = drRow("PalletDestinationID")
                        .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = drRow("PalletFishSpeciesID")
                        .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = drRow("PalletFishSpecies")
                        .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = drRow("PalletProductID")
                        .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = drRow("PalletMinWeight")
                        .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = drRow("PalletMaxWeight")
                        .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = drRow("PalletDate")
                        .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = drRow("PalletTime")
                        .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = drRow("PalletFinished")
                        .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                        .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = drRow("PalletSelect")
                        ' As in Insert, the row count is ignored, and a rejected row arrives as an
                        ' exception.
                        .ExecuteNonQuery()
					End With
				End Using
				cnDatabase.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' The message says Insert although this is InsertManualKeys, so the text alone does
			' not tell the two apart. The stack trace does.
			Throw New System.ApplicationException("clsDbtblPallets.Insert: Error inserting record to table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub

#End Region

#Region "With Transaction"
	'''<summary> Creates and executes parameterized query on an open connection to insert a record into table [tblPallets]</summary>
	'''<param name="intPalletID">Value for database field [PalletID], type [int]</param>
	'''<param name="intPalletDestinationID">Nullable Value for database field [PalletDestinationID], type [int] </param>
	'''<param name="intPalletFishSpeciesID">Nullable Value for database field [PalletFishSpeciesID], type [int] </param>
	'''<param name="strPalletFishSpecies">Value for database field [PalletFishSpecies], type [nvarchar]</param>
	'''<param name="intPalletProductID">Nullable Value for database field [PalletProductID], type [int] </param>
	'''<param name="sngPalletMinWeight">Nullable Value for database field [PalletMinWeight], type [real] </param>
	'''<param name="sngPalletMaxWeight">Nullable Value for database field [PalletMaxWeight], type [real] </param>
	'''<param name="dtPalletDate">Nullable Value for database field [PalletDate], type [datetime2] </param>
	'''<param name="dtPalletTime">Nullable Value for database field [PalletTime], type [datetime2] </param>
	'''<param name="blnPalletFinished">Nullable Value for database field [PalletFinished], type [bit] </param>
	'''<param name="intPalletStatus">Nullable Value for database field [PalletStatus], type [int] </param>
	'''<param name="blnPalletSelect">Nullable Value for database field [PalletSelect], type [bit] </param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletID As Integer, ByVal intPalletDestinationID As Nullable(Of Integer), ByVal intPalletFishSpeciesID As Nullable(Of Integer), ByVal strPalletFishSpecies As String, ByVal intPalletProductID As Nullable(Of Integer), ByVal sngPalletMinWeight As Nullable(Of Single), ByVal sngPalletMaxWeight As Nullable(Of Single), ByVal dtPalletDate As Nullable(Of Date), ByVal dtPalletTime As Nullable(Of Date), ByVal blnPalletFinished As Nullable(Of Boolean), ByVal intPalletStatus As Nullable(Of Integer), ByVal blnPalletSelect As Nullable(Of Boolean))
		' This overload uses the caller's connection, which must already be open. It neither opens
		' nor closes it, so the connection stays open for the caller's next command. When that
		' connection has a SqlTransaction pending, SqlClient refuses a command that does not carry
		' it, so use the overload that takes stTransaction then.
		Try
			Dim strSQL As String = "INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, @PalletDestinationID, @PalletFishSpeciesID, @PalletFishSpecies, @PalletProductID, @PalletMinWeight, @PalletMaxWeight, @PalletDate, @PalletTime, @PalletFinished, @PalletStatus, @PalletSelect)"
			' Only the command is disposed here. scConnection belongs to the caller and is left
			' open even when the insert fails.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
				With scCommand
                    .Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletDestinationID Is Nothing OrElse Not intPalletDestinationID.HasValue Then
                        .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = CType(intPalletDestinationID, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletFishSpeciesID Is Nothing OrElse Not intPalletFishSpeciesID.HasValue Then
                        .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = CType(intPalletFishSpeciesID, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: VarString
                    If strPalletFishSpecies Is Nothing Then
                        .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = strPalletFishSpecies
                    End If
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletProductID Is Nothing OrElse Not intPalletProductID.HasValue Then
                        .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = CType(intPalletProductID, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Float
                    If sngPalletMinWeight Is Nothing OrElse Not sngPalletMinWeight.HasValue Then
                        .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = CType(sngPalletMinWeight, Single)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Float
                    If sngPalletMaxWeight Is Nothing OrElse Not sngPalletMaxWeight.HasValue Then
                        .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = CType(sngPalletMaxWeight, Single)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Date
                    If dtPalletDate Is Nothing OrElse Not dtPalletDate.HasValue Then
                        .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = CType(dtPalletDate, Date)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Date
                    If dtPalletTime Is Nothing OrElse Not dtPalletTime.HasValue Then
                        .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = CType(dtPalletTime, Date)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Bit
                    If blnPalletFinished Is Nothing OrElse Not blnPalletFinished.HasValue Then
                        .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = CType(blnPalletFinished, Boolean)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletStatus Is Nothing OrElse Not intPalletStatus.HasValue Then
                        .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = CType(intPalletStatus, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Bit
                    If blnPalletSelect Is Nothing OrElse Not blnPalletSelect.HasValue Then
                        .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = CType(blnPalletSelect, Boolean)
                    End If

                    ' A rejected insert raises here and is wrapped below. The connection stays
                    ' open and usable for the caller.
                    .ExecuteNonQuery()
				End With
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' Rethrown unwrapped for the same reason as in the first overload.
			Throw
		Catch ex As System.Exception
			' The original error is kept as InnerException. The caller decides what to do with the
			' open connection after a failure.
			Throw New System.ApplicationException("clsDbtblPallets.Insert: Error inserting record to table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub
	'''<summary> Creates and executes parameterized query on an open connection to insert a record into table [tblPallets]</summary>
	'''<param name="drRow">Data Row from table tblPallets</param>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, drRow As clsDrtblPallets)
		' This overload needs an open connection, as Insert on a connection does. Values come from
		' drRow with no Nothing-to-DBNull step, so each column must already hold a value or
		' DBNull.Value.
		Try
			Dim strSQL As String = "INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, @PalletDestinationID, @PalletFishSpeciesID, @PalletFishSpecies, @PalletProductID, @PalletMinWeight, @PalletMaxWeight, @PalletDate, @PalletTime, @PalletFinished, @PalletStatus, @PalletSelect)"
			' The connection is the caller's to close. When it carries a pending SqlTransaction,
			' use the overload that also takes stTransaction, or SqlClient refuses this command.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
				With scCommand
                    .Parameters.Add("@PalletID", SqlDbType.Int).Value = drRow("PalletID")
                    .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = drRow("PalletDestinationID")
                    .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = drRow("PalletFishSpeciesID")
                    .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = drRow("PalletFishSpecies")
                    .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = drRow("PalletProductID")
                    .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = drRow("PalletMinWeight")
                    .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = drRow("PalletMaxWeight")
                    .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = drRow("PalletDate")
                    .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = drRow("PalletTime")
                    .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = drRow("PalletFinished")
                    .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                    .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = drRow("PalletSelect")
                    ' The row count is not checked. Failures come back wrapped in
                    ' ApplicationException.
                    .ExecuteNonQuery()
				End With
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' The message names Insert here too. The wrapped InnerException carries the real
			' cause.
			Throw New System.ApplicationException("clsDbtblPallets.Insert: Error inserting record to table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub
	'''<summary> Creates and executes parameterized query within a transaction to insert a record into table [tblPallets]</summary>
	'''<param name="intPalletID">Value for database field [PalletID], type [int]</param>
	'''<param name="intPalletDestinationID">Nullable Value for database field [PalletDestinationID], type [int] </param>
	'''<param name="intPalletFishSpeciesID">Nullable Value for database field [PalletFishSpeciesID], type [int] </param>
	'''<param name="strPalletFishSpecies">Value for database field [PalletFishSpecies], type [nvarchar]</param>
	'''<param name="intPalletProductID">Nullable Value for database field [PalletProductID], type [int] </param>
	'''<param name="sngPalletMinWeight">Nullable Value for database field [PalletMinWeight], type [real] </param>
	'''<param name="sngPalletMaxWeight">Nullable Value for database field [PalletMaxWeight], type [real] </param>
	'''<param name="dtPalletDate">Nullable Value for database field [PalletDate], type [datetime2] </param>
	'''<param name="dtPalletTime">Nullable Value for database field [PalletTime], type [datetime2] </param>
	'''<param name="blnPalletFinished">Nullable Value for database field [PalletFinished], type [bit] </param>
	'''<param name="intPalletStatus">Nullable Value for database field [PalletStatus], type [int] </param>
	'''<param name="blnPalletSelect">Nullable Value for database field [PalletSelect], type [bit] </param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intPalletID As Integer, ByVal intPalletDestinationID As Nullable(Of Integer), ByVal intPalletFishSpeciesID As Nullable(Of Integer), ByVal strPalletFishSpecies As String, ByVal intPalletProductID As Nullable(Of Integer), ByVal sngPalletMinWeight As Nullable(Of Single), ByVal sngPalletMaxWeight As Nullable(Of Single), ByVal dtPalletDate As Nullable(Of Date), ByVal dtPalletTime As Nullable(Of Date), ByVal blnPalletFinished As Nullable(Of Boolean), ByVal intPalletStatus As Nullable(Of Integer), ByVal blnPalletSelect As Nullable(Of Boolean))
		' This overload runs inside stTransaction, which must belong to scConnection and still be
		' active. Commit and rollback stay with the caller: on failure the exception is wrapped
		' and rethrown, and the transaction is left for the caller to roll back.
		Try
			Dim strSQL As String = "INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, @PalletDestinationID, @PalletFishSpeciesID, @PalletFishSpecies, @PalletProductID, @PalletMinWeight, @PalletMaxWeight, @PalletDate, @PalletTime, @PalletFinished, @PalletStatus, @PalletSelect)"
			' Passing stTransaction to the command is what makes the insert part of it. Without
			' it, SqlClient refuses a command on a connection that has a pending transaction.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				With scCommand
                    .Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletDestinationID Is Nothing OrElse Not intPalletDestinationID.HasValue Then
                        .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = CType(intPalletDestinationID, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletFishSpeciesID Is Nothing OrElse Not intPalletFishSpeciesID.HasValue Then
                        .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = CType(intPalletFishSpeciesID, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: VarString
                    If strPalletFishSpecies Is Nothing Then
                        .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = strPalletFishSpecies
                    End If
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletProductID Is Nothing OrElse Not intPalletProductID.HasValue Then
                        .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = CType(intPalletProductID, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Float
                    If sngPalletMinWeight Is Nothing OrElse Not sngPalletMinWeight.HasValue Then
                        .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = CType(sngPalletMinWeight, Single)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Float
                    If sngPalletMaxWeight Is Nothing OrElse Not sngPalletMaxWeight.HasValue Then
                        .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = CType(sngPalletMaxWeight, Single)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Date
                    If dtPalletDate Is Nothing OrElse Not dtPalletDate.HasValue Then
                        .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = CType(dtPalletDate, Date)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Date
                    If dtPalletTime Is Nothing OrElse Not dtPalletTime.HasValue Then
                        .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = CType(dtPalletTime, Date)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Bit
                    If blnPalletFinished Is Nothing OrElse Not blnPalletFinished.HasValue Then
                        .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = CType(blnPalletFinished, Boolean)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Int
                    If intPalletStatus Is Nothing OrElse Not intPalletStatus.HasValue Then
                        .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = CType(intPalletStatus, Integer)
                    End If
                    ' Setting optional parameters
                    ' Parameter: Bit
                    If blnPalletSelect Is Nothing OrElse Not blnPalletSelect.HasValue Then
                        .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = CType(blnPalletSelect, Boolean)
                    End If

                    ' The row becomes lasting only when the caller commits stTransaction. A
                    ' rollback after this call removes it again.
                    .ExecuteNonQuery()
				End With
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' Nothing is rolled back here. The caller must catch this and call Rollback on
			' stTransaction itself.
			Throw New System.ApplicationException("clsDbtblPallets.Insert: Error inserting record to table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub
	'''<summary> Creates and executes parameterized query within a transaction to insert a record into table [tblPallets]</summary>
	'''<param name="drRow">Data Row of type clsDrtblPallets</param>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, drRow As clsDrtblPallets)
		' This overload joins stTransaction as Insert does and leaves commit and rollback to the
		' caller. Values come from drRow unchanged, so each column must already hold a value or
		' DBNull.Value.
		Try
			Dim strSQL As String = "INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, @PalletDestinationID, @PalletFishSpeciesID, @PalletFishSpecies, @PalletProductID, @PalletMinWeight, @PalletMaxWeight, @PalletDate, @PalletTime, @PalletFinished, @PalletStatus, @PalletSelect)"
			' The transaction must belong to scConnection, or SqlClient refuses the command.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				With scCommand
                    .Parameters.Add("@PalletID", SqlDbType.Int).Value = drRow("PalletID")
                    .Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = drRow("PalletDestinationID")
                    .Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = drRow("PalletFishSpeciesID")
                    .Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = drRow("PalletFishSpecies")
                    .Parameters.Add("@PalletProductID", SqlDbType.Int).Value = drRow("PalletProductID")
                    .Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = drRow("PalletMinWeight")
                    .Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = drRow("PalletMaxWeight")
                    .Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = drRow("PalletDate")
                    .Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = drRow("PalletTime")
                    .Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = drRow("PalletFinished")
                    .Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                    .Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = drRow("PalletSelect")
                    ' A failure here leaves stTransaction open. The caller must roll it back
                    ' before reusing the connection for other work.
                    .ExecuteNonQuery()
				End With
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' The ApplicationException keeps the original error as InnerException, and the message
			' names Insert as in the other overloads.
			Throw New System.ApplicationException("clsDbtblPallets.Insert: Error inserting record to table ""tblPallets"": " & ex.Message, ex)
		End Try
	End Sub

#End Region

#End Region

End Class
