' Writes single rows into the SQL Server table tblFishSpecies through ADO.NET SqlClient, using
' shared methods so no instance is needed. The methods come in three connection modes. The first
' opens and closes its own connection from g_strConnectionstring. The second runs on a connection
' the caller has already opened. The third also enlists every command in a transaction the caller
' supplies. Within each mode, auto-key forms let the server assign FishSpeciesID and read it back
' with SELECT @@Identity on the same connection, while manual-key forms store a given ID by
' bracketing the insert with SET IDENTITY_INSERT ON and OFF in one batch. Every failure other than
' a thread abort is rewrapped as an ApplicationException naming the method and the table.
Partial Friend NotInheritable Class clsDbtblFishSpecies

#Region "Insert"

    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Overloads Shared Function Insert(ByVal strFishSpeciesCommonName As String, _
                                            ByVal strFishSpeciesName As String, _
                                            ByVal blnFishSpeciesKg As Nullable(Of Boolean), _
                                            ByVal intFishSpeciesIDMatch As Nullable(Of Integer), _
                                            ByVal blnFishSpeciesReject As Nullable(Of Boolean)) As Integer

        ' Returns the FishSpeciesID the server generated for the new row. Any error except a
        ' thread abort leaves through the wrapping Catch at the end, so callers only have to
        ' handle one exception type.
        Try
            ' FishSpeciesID is left out of the column list so that SQL Server fills it from the
            ' identity. The five named parameters must match the names added below, because
            ' SqlClient binds parameters by name, not by position.
            Dim strInsertSQL As String = "INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject)"

            ' This method owns the connection. The Using block disposes it, which also closes it,
            ' even when the insert or the key read throws.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionstring)

                ' Both commands below run on this one open connection. The identity read depends
                ' on sharing its session with the insert.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)

                    ' Nothing becomes DBNull.Value, because SqlClient treats a parameter whose
                    ' Value is Nothing as not supplied and the statement then fails. An empty
                    ' string is not Nothing, so it is stored as an empty string. No size is given,
                    ' so SqlClient sizes the NVarChar parameter from the length of the value.
                    If strFishSpeciesCommonName Is Nothing Then
                        scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                    End If

                    If strFishSpeciesName Is Nothing Then
                        scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                    End If

                    ' For a Nullable, Is Nothing and Not HasValue are both true when it is empty,
                    ' so an empty argument always sends SQL NULL. A Nullable holding False sends
                    ' bit 0, and one holding True sends bit 1.
                    If (blnFishSpeciesKg Is Nothing OrElse _
                        Not blnFishSpeciesKg.HasValue) Then
                        scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        ' Assigning the Nullable boxes its underlying Boolean, so the parameter
                        ' receives a plain True or False rather than a Nullable object.
                        scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg
                    End If

                    ' The same empty-to-NULL rule applies to the match ID. Any Integer, including
                    ' 0 or a negative number, is sent as given; nothing here checks that it refers
                    ' to an existing row.
                    If (intFishSpeciesIDMatch Is Nothing OrElse _
                        Not intFishSpeciesIDMatch.HasValue) Then
                        scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch
                    End If

                    If (blnFishSpeciesReject Is Nothing OrElse _
                        Not blnFishSpeciesReject.HasValue) Then
                        scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject
                    End If

                    ' The affected-row count from ExecuteNonQuery is discarded. A failed insert
                    ' surfaces as a SqlException, which the Catch wraps.
                    scCommand.ExecuteNonQuery()

                End Using

                ' @@Identity gives the last identity value created in this connection's session.
                ' It therefore has to run on the same connection straight after the insert; a
                ' command on a separate connection would not see that value.
                Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                    ' SQL Server returns @@Identity as numeric, which arrives as a Decimal, and
                    ' CInt narrows it. For example, a new key of 42 arrives as 42D and comes back
                    ' as Integer 42. Assigning to the function name sets the return value without
                    ' leaving the Using blocks early.
                    Insert = CInt(scCommand.ExecuteScalar())

                End Using

                ' On success the connection is closed here; on an exception, closing is left to
                ' the Using disposal.
                scConnection.Close()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            ' Rethrowing a ThreadAbortException unchanged keeps it out of the general handler
            ' below, so it is not wrapped. The runtime would re-raise it at the end of the Catch
            ' in any case.
            Throw

        Catch excThrown As Exception

            ' Wraps any other failure, whether from SQL or from the CInt conversion. The original
            ' exception is kept as InnerException and its message is appended, so callers can
            ' still inspect the SqlException.
            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Function


    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Overloads Shared Sub Insert(intFishSpeciesID As Integer, _
                                       ByVal strFishSpeciesCommonName As String, _
                                       ByVal strFishSpeciesName As String, _
                                       ByVal blnFishSpeciesKg As Nullable(Of Boolean), _
                                       ByVal intFishSpeciesIDMatch As Nullable(Of Integer), _
                                       ByVal blnFishSpeciesReject As Nullable(Of Boolean))

        ' Stores a row with a FishSpeciesID chosen by the caller and returns nothing, since the
        ' key is already known.
        Try
            ' IDENTITY_INSERT is a session setting, so ON, the insert and OFF are sent as one
            ' batch on one command. While it is ON, the identity column must be named in the
            ' column list, and SQL Server allows it ON for only one table per session at a time.
            ' If the given ID is above the table's current identity value, the server moves the
            ' seed up. For example, inserting 500 when the last key was 120 makes the next
            ' auto-key insert receive 501.
            Dim strInsertSQL As String = "SET IDENTITY_INSERT [tblFishSpecies] ON; INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesID], " & _
                                         "[FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesID, " & _
                                         "@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject); SET IDENTITY_INSERT [tblFishSpecies] OFF"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionstring)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)

                    ' The ID is a plain Integer, so it is always sent and needs no NULL handling.
                    scCommand.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID

                    ' The remaining values follow the same Nothing-to-DBNull rules as the auto-key
                    ' overload above.
                    If strFishSpeciesCommonName Is Nothing Then
                        scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                    End If

                    If strFishSpeciesName Is Nothing Then
                        scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                    End If

                    If (blnFishSpeciesKg Is Nothing OrElse _
                        Not blnFishSpeciesKg.HasValue) Then
                        scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg
                    End If

                    If (intFishSpeciesIDMatch Is Nothing OrElse _
                        Not intFishSpeciesIDMatch.HasValue) Then
                        scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch
                    End If

                    If (blnFishSpeciesReject Is Nothing OrElse _
                        Not blnFishSpeciesReject.HasValue) Then
                        scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject
                    End If

                    ' Any failure in the three-statement batch is raised here and then wrapped by
                    ' the Catch below. No key is read back, because the caller supplied it.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Sub


    ' ***********************************************************************************************
    ' Insert Row
    '
    ' ***********************************************************************************************
    Friend Shared Sub InsertAutoKeys(drRow As clsDrtblFishSpecies)

        ' Takes the column values from a clsDrtblFishSpecies row and writes the generated key back
        ' into that same row instead of returning it.
        Try
            Dim strInsertSQL As String = "INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionstring)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)

                    ' Row values go straight into the parameters with no Nothing check. A missing
                    ' value must therefore already be DBNull.Value in the row, because a parameter
                    ' left holding Nothing counts as not supplied.
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                    ' Kg and Reject are sent as Bit, so the row must hold values SqlClient can
                    ' convert to a Boolean. A value it cannot convert fails when the command
                    ' executes, not here.
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                    scCommand.ExecuteNonQuery()

                End Using

                ' This command runs in the same session as the insert, so @@Identity returns the
                ' key just created for that row.
                Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                    ' Unlike the Insert functions, this applies no CInt: the Decimal object from
                    ' @@Identity is assigned to the row as it arrives.
                    drRow("FishSpeciesID") = scCommand.ExecuteScalar()

                End Using

                scConnection.Close()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            ' The wrapped message names InsertAutoKeys, so failures from this path can be told
            ' apart from the Insert overloads.
            Throw New ApplicationException("clsDbtblFishSpecies.InsertAutoKeys: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Sub


    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Shared Sub InsertManualKeys(drRow As clsDrtblFishSpecies)

        ' Copies all six columns from the row, the key included, so the row must already carry the
        ' FishSpeciesID to store.
        Try
            ' This is the same ON, insert and OFF batch as the keyed Insert overload. No identity
            ' is read back, because the row already holds its key.
            Dim strInsertSQL As String = "SET IDENTITY_INSERT [tblFishSpecies] ON; INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesID], " & _
                                         "[FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesID, " & _
                                         "@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject); SET IDENTITY_INSERT [tblFishSpecies] OFF"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionstring)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)

                    ' The key also comes from the row without any check. A DBNull here sends NULL
                    ' for the identity column, which SQL Server refuses, so the batch fails.
                    scCommand.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = drRow("FishSpeciesID")
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Sub


    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Overloads Shared Function Insert(scConnection As SqlClient.SqlConnection, _
                                            ByVal strFishSpeciesCommonName As String, _
                                            ByVal strFishSpeciesName As String, _
                                            ByVal blnFishSpeciesKg As Nullable(Of Boolean), _
                                            ByVal intFishSpeciesIDMatch As Nullable(Of Integer), _
                                            ByVal blnFishSpeciesReject As Nullable(Of Boolean)) As Integer

        ' Uses a connection the caller owns. It must already be open, and it is neither opened nor
        ' closed here, so several inserts can share one connection.
        Try
            Dim strInsertSQL As String = "INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject)"

            ' No transaction is passed to this command. If the caller's connection has a pending
            ' local transaction, SqlClient refuses to run it; in that case use the overload that
            ' takes the SqlTransaction.
            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)


                If strFishSpeciesCommonName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                End If

                If strFishSpeciesName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                End If

                If (blnFishSpeciesKg Is Nothing OrElse _
                    Not blnFishSpeciesKg.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg
                End If

                If (intFishSpeciesIDMatch Is Nothing OrElse _
                    Not intFishSpeciesIDMatch.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch
                End If

                If (blnFishSpeciesReject Is Nothing OrElse _
                    Not blnFishSpeciesReject.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject
                End If

                scCommand.ExecuteNonQuery()

            End Using

            ' This runs on the caller's connection right after the insert. A connection shared
            ' with other work must not run another identity-generating insert between the two
            ' commands, or @@Identity would report that insert's value instead.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                ' The same Decimal-to-Integer narrowing happens here as in the overload that owns
                ' its connection.
                Insert = CInt(scCommand.ExecuteScalar())

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            ' The caller's connection stays open after a failure, because nothing in this method
            ' disposes it.
            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Function


    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Overloads Shared Sub Insert(scConnection As SqlClient.SqlConnection, _
                                       intFishSpeciesID As Integer, _
                                       ByVal strFishSpeciesCommonName As String, _
                                       ByVal strFishSpeciesName As String, _
                                       ByVal blnFishSpeciesKg As Nullable(Of Boolean), _
                                       ByVal intFishSpeciesIDMatch As Nullable(Of Integer), _
                                       ByVal blnFishSpeciesReject As Nullable(Of Boolean))

        ' Keyed insert on a connection the caller has opened. The connection is left open
        ' afterwards for further work.
        Try
            ' Because IDENTITY_INSERT belongs to the session, it applies to the caller's
            ' connection while this batch runs. The trailing OFF returns the connection to the
            ' default for later commands, which lets other tables use IDENTITY_INSERT on the same
            ' connection afterwards.
            Dim strInsertSQL As String = "SET IDENTITY_INSERT [tblFishSpecies] ON; INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesID], " & _
                                         "[FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesID, " & _
                                         "@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject); SET IDENTITY_INSERT [tblFishSpecies] OFF"

            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)

                ' The key is sent exactly as given, within the Integer range of -2147483648 to
                ' 2147483647.
                scCommand.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID

                If strFishSpeciesCommonName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                End If

                If strFishSpeciesName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                End If

                If (blnFishSpeciesKg Is Nothing OrElse _
                    Not blnFishSpeciesKg.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg
                End If

                If (intFishSpeciesIDMatch Is Nothing OrElse _
                    Not intFishSpeciesIDMatch.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch
                End If

                If (blnFishSpeciesReject Is Nothing OrElse _
                    Not blnFishSpeciesReject.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject
                End If

                ' No transaction is attached, so the same rule holds as for the connection-only
                ' auto-key overload: the connection must have no pending local transaction.
                scCommand.ExecuteNonQuery()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Sub


    ' ***********************************************************************************************
    ' Insert Row
    '
    ' ***********************************************************************************************
    Friend Shared Sub InsertAutoKeys(scConnection As SqlClient.SqlConnection, _
                                               drRow As clsDrtblFishSpecies)

        ' Row-based auto-key insert on a connection the caller has opened. The generated key is
        ' written back into drRow rather than returned.
        Try
            Dim strInsertSQL As String = "INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject)"

            ' Like the connection-only Insert, these commands carry no transaction.
            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)

                ' The parameter names and SqlDbTypes match the typed overloads, so the row path
                ' and the argument path store the same column shapes. DBNull in the row becomes
                ' SQL NULL.
                scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                scCommand.ExecuteNonQuery()

            End Using

            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                ' After this call the caller's row holds the new key as the untyped Decimal from
                ' @@Identity. The connection stays open for further work.
                drRow("FishSpeciesID") = scCommand.ExecuteScalar()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            Throw New ApplicationException("clsDbtblFishSpecies.InsertAutoKeys: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Sub


    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Shared Sub InsertManualKeys(scConnection As SqlClient.SqlConnection, _
                                                 drRow As clsDrtblFishSpecies)

        ' Row-based keyed insert on a connection the caller has opened. Nothing is read back.
        Try
            Dim strInsertSQL As String = "SET IDENTITY_INSERT [tblFishSpecies] ON; INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesID], " & _
                                         "[FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesID, " & _
                                         "@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject); SET IDENTITY_INSERT [tblFishSpecies] OFF"

            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)

                ' The row's FishSpeciesID is sent as the explicit key. With IDENTITY_INSERT ON in
                ' the same batch, this is the value stored instead of a generated one.
                scCommand.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = drRow("FishSpeciesID")
                scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                ' The batch turns IDENTITY_INSERT off again on the caller's connection once the
                ' insert has run.
                scCommand.ExecuteNonQuery()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Sub


    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Overloads Shared Function Insert(scConnection As SqlClient.SqlConnection, _
                                            stTransaction As SqlClient.SqlTransaction, _
                                            ByVal strFishSpeciesCommonName As String, _
                                            ByVal strFishSpeciesName As String, _
                                            ByVal blnFishSpeciesKg As Nullable(Of Boolean), _
                                            ByVal intFishSpeciesIDMatch As Nullable(Of Integer), _
                                            ByVal blnFishSpeciesReject As Nullable(Of Boolean)) As Integer

        ' Transactional auto-key insert. Both commands are enlisted in stTransaction on
        ' scConnection, so the new row and the key read belong to the caller's unit of work, and
        ' the row is undone if the caller rolls back.
        Try
            Dim strInsertSQL As String = "INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject)"

            ' The transaction must belong to scConnection. SqlClient rejects a command whose
            ' transaction was started on another connection or has already completed.
            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)


                If strFishSpeciesCommonName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                End If

                If strFishSpeciesName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                End If

                If (blnFishSpeciesKg Is Nothing OrElse _
                    Not blnFishSpeciesKg.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg
                End If

                If (intFishSpeciesIDMatch Is Nothing OrElse _
                    Not intFishSpeciesIDMatch.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch
                End If

                If (blnFishSpeciesReject Is Nothing OrElse _
                    Not blnFishSpeciesReject.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject
                End If

                scCommand.ExecuteNonQuery()

            End Using

            ' The identity read must also carry the transaction, because SqlClient refuses any
            ' command on a connection with a pending local transaction unless the command is
            ' enlisted in it.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                ' The key is returned at once, before the transaction is committed. After a
                ' rollback, no row with this number exists in the table.
                Insert = CInt(scCommand.ExecuteScalar())

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            ' Nothing here commits or rolls back. After this wrapped exception, the caller decides
            ' what to do with stTransaction.
            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Function


    ' ***********************************************************************************************
    ' Insert
    '
    ' ***********************************************************************************************
    Friend Overloads Shared Sub Insert(scConnection As SqlClient.SqlConnection, _
                                       stTransaction As SqlClient.SqlTransaction, _
                                       intFishSpeciesID As Integer, _
                                       ByVal strFishSpeciesCommonName As String, _
                                       ByVal strFishSpeciesName As String, _
                                       ByVal blnFishSpeciesKg As Nullable(Of Boolean), _
                                       ByVal intFishSpeciesIDMatch As Nullable(Of Integer), _
                                       ByVal blnFishSpeciesReject As Nullable(Of Boolean))

        ' Transactional keyed insert. The explicit-ID batch runs inside the caller's transaction
        ' and returns nothing.
        Try
            ' ON, the insert and OFF travel together as one command in the transaction, so the
            ' setting is on only for this insert's batch.
            Dim strInsertSQL As String = "SET IDENTITY_INSERT [tblFishSpecies] ON; INSERT INTO [tblFishSpecies] " & _
                                         "([FishSpeciesID], " & _
                                         "[FishSpeciesCommonName], " & _
                                         "[FishSpeciesName], " & _
                                         "[FishSpeciesKg], " & _
                                         "[FishSpeciesIDMatch], " & _
                                         "[FishSpeciesReject]) " & _
                                         "VALUES " & _
                                         "(@FishSpeciesID, " & _
                                         "@FishSpeciesCommonName, " & _
                                         "@FishSpeciesName, " & _
                                         "@FishSpeciesKg, " & _
                                         "@FishSpeciesIDMatch, " & _
                                         "@FishSpeciesReject); SET IDENTITY_INSERT [tblFishSpecies] OFF"

            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)

                ' The key is a plain Integer, so it is always sent.
                scCommand.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID

                If strFishSpeciesCommonName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                End If

                If strFishSpeciesName Is Nothing Then
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                End If

                If (blnFishSpeciesKg Is Nothing OrElse _
                    Not blnFishSpeciesKg.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg
                End If

                If (intFishSpeciesIDMatch Is Nothing OrElse _
                    Not intFishSpeciesIDMatch.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch
                End If

                If (blnFishSpeciesReject Is Nothing OrElse _
                    Not blnFishSpeciesReject.HasValue) Then
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject
                End If

                ' A failure here leaves stTransaction open for the caller; the Catch below only
                ' wraps the error.
                scCommand.ExecuteNonQuery()

            End Using

        Catch excThrown As Threading.ThreadAbortException

            Throw

        Catch excThrown As Exception

            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & excThrown.Message, excThrown)

        End Try

    End Sub


#End Region


End Class
