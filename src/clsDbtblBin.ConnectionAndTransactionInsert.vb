' Writes one row into the SQL Server table tblBin in one of three ways, all sharing the same
' 22-column INSERT text. InsertAutoKeys copies the columns from a clsDrtblBin row, lets the server
' create BinID, and writes that ID back into the row. InsertManualKeys sends the row's own BinID
' along with the other columns. Insert takes each column as a separate nullable argument, runs
' inside the caller's transaction, and returns the new ID. In every path the caller supplies an
' open connection and owns it, and each failure is rethrown as an ApplicationException that wraps
' the original error.
Partial Friend NotInheritable Class clsDbtblBin

#Region "Methods"
    ''' <summary>
    ''' Insert record to table "tblBin". Auto-Increment Field(s) will be set in DrRow on return.
    ''' </summary>
    ''' <param name="scConnection">A valid SQL Server connection.</param>
    ''' <param name="drRow">DataRow - a row in Table tblBin.</param>
    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal drRow As clsDrtblBin)
        ' The Try covers both the INSERT and the identity read-back. A failure in either step
        ' surfaces as the same wrapped exception, so a caller cannot tell whether the row was
        ' written when the read-back fails.
        Try
            ' The column list and the VALUES list must stay in the same order with the same count,
            ' 22 each, because SQL Server pairs them by position. The parameters themselves are
            ' matched by name, so the order of the Parameters.Add calls below does not matter.
            ' BinID is left out so that the server fills it.
            Dim strSQL As String = _
                    "INSERT INTO [tblBin] (" & _
                        "[BinSheetID], " & _
                        "[BinDate], " & _
                        "[BinTime], " & _
                        "[BinDestinationID], " & _
                        "[BinBoatID], " & _
                        "[BinFishSpeciesID], " & _
                        "[BinProductID], " & _
                        "[BinTotalWeight], " & _
                        "[BinTotalCount], " & _
                        "[BinTemperature], " & _
                        "[BinAccurateWeight], " & _
                        "[BinMix], " & _
                        "[BinSplit], " & _
                        "[BoxSerialNo], " & _
                        "[BinMark], " & _
                        "[BinGradeMaxWeight], " & _
                        "[BinGradeMinWeight], " & _
                        "[BinGraderBay], " & _
                        "[BinPalletID], " & _
                        "[BinPalletIDPart], " & _
                        "[BinNote], " & _
                        "[BinNewWeight]" & _
                    ") VALUES (" & _
                        "@BinSheetID, " & _
                        "@BinDate, " & _
                        "@BinTime, " & _
                        "@BinDestinationID, " & _
                        "@BinBoatID, " & _
                        "@BinFishSpeciesID, " & _
                        "@BinProductID, " & _
                        "@BinTotalWeight, " & _
                        "@BinTotalCount, " & _
                        "@BinTemperature, " & _
                        "@BinAccurateWeight, " & _
                        "@BinMix, " & _
                        "@BinSplit, " & _
                        "@BoxSerialNo, " & _
                        "@BinMark, " & _
                        "@BinGradeMaxWeight, " & _
                        "@BinGradeMinWeight, " & _
                        "@BinGraderBay, " & _
                        "@BinPalletID, " & _
                        "@BinPalletIDPart, " & _
                        "@BinNote, " & _
                        "@BinNewWeight" & _
                    ")"

            ' CreateCommand neither opens the connection nor attaches a transaction to the
            ' command. The connection must already be open, or ExecuteNonQuery throws, and that
            ' error is wrapped below.
            Using cmdToExecute As SqlClient.SqlCommand = scConnection.CreateCommand
                With cmdToExecute
                    ' The SQL is constant text and every value travels as a typed parameter. Row
                    ' contents are therefore never spliced into the statement.
                    .CommandText = strSQL

                    ' Each value is read from the row by column name and handed over as it is. The
                    ' parameter gets whatever object the row's indexer returns, and the declared
                    ' SqlDbType decides how SqlClient sends it.
                    .Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
                    .Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
                    .Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
                    .Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
                    .Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
                    .Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
                    .Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
                    ' Real is SQL Server's 4-byte float, which matches the Single arguments that
                    ' Insert uses for the same weight and temperature columns.
                    .Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
                    .Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
                    .Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
                    .Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
                    ' The Bit columns BinMix, BinSplit and BinMark carry true/false flags.
                    .Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
                    .Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
                    ' No Size is given for the NVarChar parameters, so SqlClient takes the length
                    ' from the value it sends. For example, a 7-character serial number goes out
                    ' as a 7-character nvarchar.
                    .Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
                    .Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
                    .Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
                    .Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
                    .Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
                    .Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
                    .Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
                    .Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
                    .Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")

                    ' The row count returned by ExecuteNonQuery is ignored. Success is judged only
                    ' by the absence of an exception.
                    .ExecuteNonQuery()
                End With
            End Using

            'Obtain the autonumber values (following qry's SELECT's whole session value)
            Using cmdToExecute As SqlClient.SqlCommand = scConnection.CreateCommand
                ' @@IDENTITY is per session, so this query must run on the same connection
                ' straight after the INSERT, with no other insert on that connection in between. A
                ' second command is used because the INSERT text does not return the value itself.
                cmdToExecute.CommandText = "SELECT @@Identity"

                ' ExecuteScalar hands back the identity as a boxed numeric value. Storing it in
                ' the row's BinID column leaves any conversion to the row's column type. This is
                ' how the caller sees the server-generated key after the call returns.
                drRow("BinID") = cmdToExecute.ExecuteScalar
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown untouched rather than wrapped, so it keeps its own type
            ' as it unwinds.
            Throw
        Catch ex As Exception
            ' Any other failure, whether connection, SQL, constraint or conversion, becomes an
            ' ApplicationException. Its message names the method and the table, and the original
            ' exception is kept as InnerException for diagnosis.
            Throw New ApplicationException("clsDbtblBin.InsertAutoKeys: Error inserting record to table ""tblBin"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert record to table "tblBin".
    ''' </summary>
    ''' <param name="scConnection">A valid SQL Server connection.</param>
    ''' <param name="drRow">DataRow - a row in Table tblBin.</param>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal drRow As clsDrtblBin)
        ' BinID is taken from the row instead of being generated. InsertAutoKeys reads BinID back
        ' as the identity value, so an explicit value here is accepted only while IDENTITY_INSERT
        ' is ON for tblBin in this session, and the statement turns it on around the insert. As in
        ' InsertAutoKeys, the command has no transaction, so the connection must have none
        ' pending.
        Try
            ' The three statements go to the server as one batch in a single command. Switching
            ' IDENTITY_INSERT on, inserting, and switching it off all happen in the same session,
            ' which the ON setting requires. The column list has 23 entries here, BinID plus the
            ' 22 shared with the other inserts.
            Dim strSQL As String = _
                    "SET IDENTITY_INSERT [tblBin] ON; INSERT INTO [tblBin] (" & _
                        "[BinID], " & _
                        "[BinSheetID], " & _
                        "[BinDate], " & _
                        "[BinTime], " & _
                        "[BinDestinationID], " & _
                        "[BinBoatID], " & _
                        "[BinFishSpeciesID], " & _
                        "[BinProductID], " & _
                        "[BinTotalWeight], " & _
                        "[BinTotalCount], " & _
                        "[BinTemperature], " & _
                        "[BinAccurateWeight], " & _
                        "[BinMix], " & _
                        "[BinSplit], " & _
                        "[BoxSerialNo], " & _
                        "[BinMark], " & _
                        "[BinGradeMaxWeight], " & _
                        "[BinGradeMinWeight], " & _
                        "[BinGraderBay], " & _
                        "[BinPalletID], " & _
                        "[BinPalletIDPart], " & _
                        "[BinNote], " & _
                        "[BinNewWeight]" & _
                    ") VALUES (" & _
                        "@BinID, " & _
                        "@BinSheetID, " & _
                        "@BinDate, " & _
                        "@BinTime, " & _
                        "@BinDestinationID, " & _
                        "@BinBoatID, " & _
                        "@BinFishSpeciesID, " & _
                        "@BinProductID, " & _
                        "@BinTotalWeight, " & _
                        "@BinTotalCount, " & _
                        "@BinTemperature, " & _
                        "@BinAccurateWeight, " & _
                        "@BinMix, " & _
                        "@BinSplit, " & _
                        "@BoxSerialNo, " & _
                        "@BinMark, " & _
                        "@BinGradeMaxWeight, " & _
                        "@BinGradeMinWeight, " & _
                        "@BinGraderBay, " & _
                        "@BinPalletID, " & _
                        "@BinPalletIDPart, " & _
                        "@BinNote, " & _
                        "@BinNewWeight" & _
                    "); SET IDENTITY_INSERT [tblBin] OFF"

            ' Only one command is needed, because the key comes from the row and there is nothing
            ' to read back afterwards.
            Using cmdToExecute As SqlClient.SqlCommand = scConnection.CreateCommand
                With cmdToExecute
                    .CommandText = strSQL

                    ' BinID is sent as Int. With IDENTITY_INSERT on, SQL Server accepts the
                    ' supplied value, and a value that already exists in the table fails only if a
                    ' unique constraint or key covers BinID.
                    .Parameters.Add("@BinID", SqlDbType.Int).Value = drRow("BinID")
                    .Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
                    .Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
                    .Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
                    .Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
                    .Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
                    .Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
                    .Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
                    .Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
                    .Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
                    .Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
                    .Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
                    .Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
                    .Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
                    ' The string columns BoxSerialNo, BinPalletIDPart, BinNote and BinNewWeight
                    ' all go out as NVarChar, so Unicode text is kept. BinNewWeight is text here
                    ' even though the other weight columns are Real.
                    .Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
                    .Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
                    .Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
                    .Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
                    .Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
                    .Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
                    .Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
                    .Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
                    .Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")

                    ' If the batch raises an error, the exception reaches the Catch below. The
                    ' caller then gets the wrapped ApplicationException.
                    .ExecuteNonQuery()
                End With
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' As in InsertAutoKeys, a thread abort passes through unwrapped.
            Throw
        Catch ex As Exception
            ' The original error stays available as InnerException, and its message is appended
            ' after the table name.
            Throw New ApplicationException("clsDbtblBin.Insert: Error inserting record to table ""tblBin"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert record to table "tblBin".
    ''' </summary>
    ''' <param name="scConnection">A valid SQL Server connection.</param>
    ''' <param name="stTransaction">A valid SQL Transaction.</param>
    ''' <returns>Returns the integer value of last autonumber field.</returns>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection _
            , ByVal stTransaction As SqlClient.SqlTransaction _
            , ByVal intBinSheetID As Integer? _
            , ByVal dtBinDate As DateTime? _
            , ByVal dtBinTime As DateTime? _
            , ByVal intBinDestinationID As Integer? _
            , ByVal intBinBoatID As Integer? _
            , ByVal intBinFishSpeciesID As Integer? _
            , ByVal intBinProductID As Integer? _
            , ByVal sngBinTotalWeight As Single? _
            , ByVal intBinTotalCount As Integer? _
            , ByVal sngBinTemperature As Single? _
            , ByVal sngBinAccurateWeight As Single? _
            , ByVal blnBinMix As Boolean? _
            , ByVal blnBinSplit As Boolean? _
            , ByVal strBoxSerialNo As String _
            , ByVal blnBinMark As Boolean? _
            , ByVal sngBinGradeMaxWeight As Single? _
            , ByVal sngBinGradeMinWeight As Single? _
            , ByVal intBinGraderBay As Integer? _
            , ByVal intBinPalletID As Integer? _
            , ByVal strBinPalletIDPart As String _
            , ByVal strBinNote As String _
            , ByVal strBinNewWeight As String _
            ) As Integer

        ' On any exception no return value is assigned. The method leaves by throwing, so the
        ' caller never receives a default 0 as an ID.
        Try
            ' The SQL text matches InsertAutoKeys exactly. Only the source of the values and the
            ' transaction handling differ.
            Dim strSQL As String = _
                    "INSERT INTO [tblBin] (" & _
                        "[BinSheetID], " & _
                        "[BinDate], " & _
                        "[BinTime], " & _
                        "[BinDestinationID], " & _
                        "[BinBoatID], " & _
                        "[BinFishSpeciesID], " & _
                        "[BinProductID], " & _
                        "[BinTotalWeight], " & _
                        "[BinTotalCount], " & _
                        "[BinTemperature], " & _
                        "[BinAccurateWeight], " & _
                        "[BinMix], " & _
                        "[BinSplit], " & _
                        "[BoxSerialNo], " & _
                        "[BinMark], " & _
                        "[BinGradeMaxWeight], " & _
                        "[BinGradeMinWeight], " & _
                        "[BinGraderBay], " & _
                        "[BinPalletID], " & _
                        "[BinPalletIDPart], " & _
                        "[BinNote], " & _
                        "[BinNewWeight]" & _
                    ") VALUES (" & _
                        "@BinSheetID, " & _
                        "@BinDate, " & _
                        "@BinTime, " & _
                        "@BinDestinationID, " & _
                        "@BinBoatID, " & _
                        "@BinFishSpeciesID, " & _
                        "@BinProductID, " & _
                        "@BinTotalWeight, " & _
                        "@BinTotalCount, " & _
                        "@BinTemperature, " & _
                        "@BinAccurateWeight, " & _
                        "@BinMix, " & _
                        "@BinSplit, " & _
                        "@BoxSerialNo, " & _
                        "@BinMark, " & _
                        "@BinGradeMaxWeight, " & _
                        "@BinGradeMinWeight, " & _
                        "@BinGraderBay, " & _
                        "@BinPalletID, " & _
                        "@BinPalletIDPart, " & _
                        "@BinNote, " & _
                        "@BinNewWeight" & _
                    ")"

            ' Passing stTransaction is required whenever the connection has a pending local
            ' transaction, because SqlClient rejects commands that are not enlisted in it. The
            ' insert then commits or rolls back with the caller's other work.
            Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                With cmdToExecute
                    ' Each nullable argument maps to either SQL NULL or its value. DBNull.Value is
                    ' set explicitly because a parameter whose Value is Nothing counts as not
                    ' supplied and makes the command fail. For example, intBinSheetID = Nothing
                    ' stores NULL, while intBinSheetID = 5 stores 5.
                    If Not intBinSheetID.HasValue Then
                    .Parameters.Add("@BinSheetID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    ' Assigning the Integer? boxes its underlying Integer. The HasValue check
                    ' above guarantees that a value is present in this branch.
                    .Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                End If
                If Not dtBinDate.HasValue Then
                    .Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                End If
                If Not dtBinTime.HasValue Then
                    .Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                End If
                If Not intBinDestinationID.HasValue Then
                    .Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                End If
                If Not intBinBoatID.HasValue Then
                    .Parameters.Add("@BinBoatID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                End If
                If Not intBinFishSpeciesID.HasValue Then
                    .Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                End If
                If Not intBinProductID.HasValue Then
                    .Parameters.Add("@BinProductID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                End If
                If Not sngBinTotalWeight.HasValue Then
                    .Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                End If
                If Not intBinTotalCount.HasValue Then
                    .Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                End If
                If Not sngBinTemperature.HasValue Then
                    .Parameters.Add("@BinTemperature", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                End If
                If Not sngBinAccurateWeight.HasValue Then
                    .Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                End If
                If Not blnBinMix.HasValue Then
                    .Parameters.Add("@BinMix", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                End If
                If Not blnBinSplit.HasValue Then
                    .Parameters.Add("@BinSplit", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                End If
                ' String arguments are tested for Nothing rather than for emptiness. Nothing
                ' stores NULL, while an empty string "" stores an empty nvarchar value, not NULL.
                If strBoxSerialNo Is Nothing Then
                    .Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    ' The string is sent unchanged, without trimming, so leading and trailing
                    ' spaces reach the column.
                    .Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                End If
                If Not blnBinMark.HasValue Then
                    .Parameters.Add("@BinMark", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                End If
                If Not sngBinGradeMaxWeight.HasValue Then
                    .Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                End If
                If Not sngBinGradeMinWeight.HasValue Then
                    .Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                End If
                If Not intBinGraderBay.HasValue Then
                    .Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                End If
                If Not intBinPalletID.HasValue Then
                    .Parameters.Add("@BinPalletID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                End If
                If strBinPalletIDPart Is Nothing Then
                    .Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                End If
                If strBinNote Is Nothing Then
                    .Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                End If
                ' BinNewWeight follows the same rule as the other strings: only Nothing becomes
                ' NULL.
                If strBinNewWeight Is Nothing Then
                    .Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    .Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                End If

                ' The INSERT runs inside the caller's transaction. Nothing is committed here, and
                ' the caller decides whether to commit or roll back.
                .ExecuteNonQuery()
                End With
            End Using

            ' This command gets the same connection and transaction as the INSERT. That is needed
            ' both to satisfy SqlClient's enlistment rule and to read @@IDENTITY from the same
            ' session straight after the insert.
            Using cmdToGetIdentityValue As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' Assigning to the function name sets the return value. CType converts the numeric
                ' identity to Integer. If no identity was generated, the NULL result cannot be
                ' converted and throws, and an identity above Integer.MaxValue overflows. Either
                ' failure is wrapped below.
                Insert = CType(cmdToGetIdentityValue.ExecuteScalar, Integer)
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are, matching the other two methods.
            Throw
        Catch ex As Exception
            ' The wrapped exception leaves any transaction handling to the caller. The transaction
            ' is neither rolled back nor committed here.
            Throw New ApplicationException("clsDbtblBin.Insert: Error inserting record to table ""tblBin"": " & ex.Message, ex)
        End Try
    End Function
#End Region
End Class
