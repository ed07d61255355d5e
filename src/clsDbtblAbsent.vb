' Writes rows into the tblAbsent SQL Server table through twelve shared insert routines. They form
' three sets of four that differ only in where the connection comes from. The first set opens and
' closes its own connection from g_strConnectionString. The second runs on a connection the caller
' supplies and keeps open, and the third also enlists each command in the caller's transaction. In
' each set, one Insert takes loose arguments and returns the generated AbsentID, another Insert
' takes an explicit AbsentID, InsertAutoKeys reads a clsDrtblAbsent row and writes the generated
' key back into it, and InsertManualKeys stores the row's own AbsentID.
Partial Friend NotInheritable Class clsDbtblAbsent
    #Region " tblAbsent: Insert methods "

    ''' <exclude />
    Friend Overloads Shared Function Insert( _
            ByVal dtAbsentDate As System.Nullable(Of Date), _
            ByVal intAbsentBoatID As System.Nullable(Of Integer), _
            ByVal intAbsentReasonID As System.Nullable(Of Integer), _
            ByVal strAbsentNote As String _
        ) As Integer

        ' Inserts the four non-key columns on a fresh connection and returns the AbsentID the
        ' database generated. The insert and the identity query share one open connection, which
        ' is what lets the second query see the key produced by the first.
        Try
            ' AbsentID is left out of the column list so the database assigns it, and every value
            ' travels as a parameter rather than being spliced into the statement text.
            Const strSQL As String = "INSERT INTO [tblAbsent] ([AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote)"
            Using Connection = New SqlClient.SqlConnection(g_strConnectionString)
                Connection.Open()
                Using Command = New SqlClient.SqlCommand(strSQL, Connection)
                    ' Each nullable argument without a value becomes DBNull.Value, which the
                    ' provider sends as SQL NULL; for example intAbsentBoatID = Nothing stores
                    ' NULL in AbsentBoatID, while 7 stores 7.
                    If Not dtAbsentDate.HasValue Then
                        Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        ' When a value is present, the Nullable boxes as its underlying Date, so
                        ' the DateTime2 parameter receives a plain date-time.
                        Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                    End If
                    If Not intAbsentBoatID.HasValue Then
                        Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                    End If
                    If Not intAbsentReasonID.HasValue Then
                        Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                    End If
                    ' Strings are tested with Is Nothing instead of HasValue; only a Nothing note
                    ' becomes NULL, and any other string, including a zero-length one, is stored
                    ' as given.
                    If strAbsentNote Is Nothing Then
                        Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No size is given for the NVarChar parameter, so SqlClient sizes it from
                        ' the string it holds.
                        Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                    End If
                    ' The insert must complete before the identity query below, because @@Identity
                    ' only reports keys already generated in this session.
                    Command.ExecuteNonQuery()
                End Using

                ' Get new Identity value.
                Using Command = New SqlClient.SqlCommand("SELECT @@Identity", Connection)
                    ' @@Identity comes back as a numeric value, so CInt narrows it; a new row
                    ' keyed 42 yields 42. If the session generated no identity, the scalar is
                    ' DBNull, CInt throws, and the catch below wraps the error.
                    Insert = CInt(Command.ExecuteScalar())
                End Using
                ' Close runs only after the key has been read on the same open connection; on
                ' error paths the Using block disposes the connection instead.
                Connection.Close()
            End Using


        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown unwrapped with Throw, keeping their type and stack so an
            ' abort is not reported as a data error.
            Throw
        Catch ex As System.Exception
            ' Every other failure, from opening the connection to converting the key, is rewrapped
            ' with the method and table in the message, and the original stays available as
            ' InnerException.
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Function

    '***************************************************************************
    ' Overloaded method that inserts all columns with the value of arguments,
    ' both values and keys.
    '***************************************************************************
    Friend Overloads Shared Sub Insert( _
            ByVal intAbsentID As Integer, _
            ByVal dtAbsentDate As System.Nullable(Of Date), _
            ByVal intAbsentBoatID As System.Nullable(Of Integer), _
            ByVal intAbsentReasonID As System.Nullable(Of Integer), _
            ByVal strAbsentNote As String _
        )

        ' Inserts a row under a caller-chosen AbsentID on its own connection; nothing is returned
        ' because the caller already knows the key.
        Try
            ' IDENTITY_INSERT must be ON for an explicit value to enter the identity column, and
            ' SQL Server allows only one table per session to have it ON, so the same batch turns
            ' it OFF again right after the insert.
            Const strSQL As String = "SET IDENTITY_INSERT [tblAbsent] ON; INSERT INTO [tblAbsent] ([AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentID, @AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote); SET IDENTITY_INSERT [tblAbsent] OFF"
            Using Connection = New SqlClient.SqlConnection(g_strConnectionString)
                Connection.Open()
                Using Command = New SqlClient.SqlCommand(strSQL, Connection)
                    ' intAbsentID is a plain Integer, so unlike the other columns it can never be
                    ' sent as NULL.
                    Command.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID
                    If Not dtAbsentDate.HasValue Then
                        Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                    End If
                    If Not intAbsentBoatID.HasValue Then
                        Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                    End If
                    If Not intAbsentReasonID.HasValue Then
                        Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                    End If
                    If strAbsentNote Is Nothing Then
                        Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                    End If
                    ' One ExecuteNonQuery runs all three statements of the batch in the same
                    ' session, so the ON, the insert and the OFF cannot be split across
                    ' connections.
                    Command.ExecuteNonQuery()
                End Using
                Connection.Close()
            End Using


        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    '***************************************************************************
    ' Overloaded method that inserts all non-keys columns. Returns autogen.
    ' keys in columns.
    '***************************************************************************
    Friend Overloads Shared Sub InsertAutoKeys( _
            ByVal drRow As clsDrtblAbsent _
        )

        ' Row-based counterpart of the first Insert: values come from drRow instead of arguments,
        ' and the generated key is written into drRow("AbsentID") instead of being returned.
        Try
            Const strSQL As String = "INSERT INTO [tblAbsent] ([AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote)"
            Using Connection = New SqlClient.SqlConnection(g_strConnectionString)
                Connection.Open()
                Using Command = New SqlClient.SqlCommand(strSQL, Connection)
                    ' Row values are passed through with no null check, unlike the argument
                    ' overloads, so a column meant to be NULL must already hold DBNull.Value in
                    ' the row.
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow("AbsentDate")
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow("AbsentBoatID")
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow("AbsentReasonID")
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow("AbsentNote")
                    Command.ExecuteNonQuery()
                End Using
                ' Get new Identity value.
                Using Command = New SqlClient.SqlCommand("SELECT @@Identity", Connection)
                    ' The scalar is stored as returned, without the CInt the Insert functions
                    ' apply, so drRow receives the identity query's numeric type and any
                    ' conversion is left to its indexer.
                    drRow("AbsentID") = Command.ExecuteScalar()
                End Using
                Connection.Close()
            End Using


        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.InsertAutoKeys: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    '***************************************************************************
    ' Overloaded method that inserts all columns, keys included.
    '***************************************************************************
    Friend Overloads Shared Sub InsertManualKeys( _
            ByVal drRow As clsDrtblAbsent _
        )

        ' Inserts every column of drRow, AbsentID included, on its own connection; the row must
        ' already carry the key it should be stored under.
        Try
            Const strSQL As String = "SET IDENTITY_INSERT [tblAbsent] ON; INSERT INTO [tblAbsent] ([AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentID, @AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote); SET IDENTITY_INSERT [tblAbsent] OFF"
            Using Connection = New SqlClient.SqlConnection(g_strConnectionString)
                Connection.Open()
                Using Command = New SqlClient.SqlCommand(strSQL, Connection)
                    ' The key is read from the row and sent unchanged, inside the same
                    ' IDENTITY_INSERT ON/OFF batch that the explicit-key Insert uses.
                    Command.Parameters.Add("@AbsentID", SqlDbType.Int).Value = drRow("AbsentID")
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow("AbsentDate")
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow("AbsentBoatID")
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow("AbsentReasonID")
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow("AbsentNote")
                    Command.ExecuteNonQuery()
                End Using
                Connection.Close()
            End Using


        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' Failures from this method carry the clsDbtblAbsent.Insert prefix, so logs show them
            ' under that name.
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub


    '***************************************************************************
    ' Overloaded method that inserts all non-key columns with the value of
    ' arguments. Returns the new key.
    '***************************************************************************
    Friend Overloads Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal dtAbsentDate As System.Nullable(Of Date), _
            ByVal intAbsentBoatID As System.Nullable(Of Integer), _
            ByVal intAbsentReasonID As System.Nullable(Of Integer), _
            ByVal strAbsentNote As String _
        ) As Integer

        ' Same insert as the first Insert function, but on a connection the caller owns: it must
        ' already be open, and it is neither opened nor closed here, so one connection can serve
        ' several inserts.
        Try
            Const strSQL As String = "INSERT INTO [tblAbsent] ([AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote)"
            ' The command is tied to scConnection only; if that connection has a pending
            ' transaction, SqlClient refuses to run it, and the transaction overloads further down
            ' cover that case.
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection)
                If Not dtAbsentDate.HasValue Then
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                End If
                If Not intAbsentBoatID.HasValue Then
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                End If
                If Not intAbsentReasonID.HasValue Then
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                End If
                If strAbsentNote Is Nothing Then
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                End If
                Command.ExecuteNonQuery()
            End Using
            ' Get new Identity value.
            Using Command = New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' Both commands run on scConnection, so the identity query reports the key
                ' generated by the insert just above in the same session; a new key of 42 is
                ' returned as the Integer 42.
                Insert = CInt(Command.ExecuteScalar())
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Function

    '***************************************************************************
    ' Overloaded method that inserts all columns with the value of arguments,
    ' both values and keys.
    '***************************************************************************
    Friend Overloads Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intAbsentID As Integer, _
            ByVal dtAbsentDate As System.Nullable(Of Date), _
            ByVal intAbsentBoatID As System.Nullable(Of Integer), _
            ByVal intAbsentReasonID As System.Nullable(Of Integer), _
            ByVal strAbsentNote As String _
        )

        ' Explicit-key insert on the caller's open connection; the IDENTITY_INSERT switch is ON in
        ' the caller's session only for the length of this batch.
        Try
            Const strSQL As String = "SET IDENTITY_INSERT [tblAbsent] ON; INSERT INTO [tblAbsent] ([AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentID, @AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote); SET IDENTITY_INSERT [tblAbsent] OFF"
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The explicit key is always supplied, so this overload can place a row under any
                ' AbsentID the caller chooses, subject to whatever constraints the table enforces.
                Command.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID
                If Not dtAbsentDate.HasValue Then
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                End If
                If Not intAbsentBoatID.HasValue Then
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                End If
                If Not intAbsentReasonID.HasValue Then
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                End If
                If strAbsentNote Is Nothing Then
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                End If
                Command.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    '***************************************************************************
    ' Overloaded method that inserts all non-keys columns. Returns autogen. keys
    ' in the columns.
    '***************************************************************************
    Friend Overloads Shared Sub InsertAutoKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal drRow As clsDrtblAbsent _
        )
        ' InsertAutoKeys on the caller's connection. The row gets its new key only after both
        ' commands succeed, and on failure drRow("AbsentID") keeps its previous value because that
        ' assignment is the last step.
        Try
            Const strSQL As String = "INSERT INTO [tblAbsent] ([AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote)"
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection)
                ' As in the self-connecting version, row values go straight into the parameters,
                ' so NULL columns must already be DBNull.Value in drRow.
                Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow("AbsentDate")
                Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow("AbsentBoatID")
                Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow("AbsentReasonID")
                Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow("AbsentNote")
                Command.ExecuteNonQuery()
            End Using

            ' Get new Identity value.
            Using Command = New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' No Close follows, because scConnection belongs to the caller and may be reused
                ' for further inserts.
                drRow("AbsentID") = Command.ExecuteScalar()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.InsertAutoKeys: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    '***************************************************************************
    ' Overloaded method that inserts all columns, keys included.
    '***************************************************************************
    Friend Overloads Shared Sub InsertManualKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal drRow As clsDrtblAbsent _
        )
        ' Inserts all of drRow's columns, key included, on the caller's open connection, leaving
        ' that connection open afterwards.
        Try
            Const strSQL As String = "SET IDENTITY_INSERT [tblAbsent] ON; INSERT INTO [tblAbsent] ([AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentID, @AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote); SET IDENTITY_INSERT [tblAbsent] OFF"
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection)
                Command.Parameters.Add("@AbsentID", SqlDbType.Int).Value = drRow("AbsentID")
                Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow("AbsentDate")
                Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow("AbsentBoatID")
                Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow("AbsentReasonID")
                Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow("AbsentNote")
                Command.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' This routine also reports failures under the clsDbtblAbsent.Insert prefix rather
            ' than InsertManualKeys.
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    '***************************************************************************
    ' Overloaded method that inserts all non-key columns with the value of
    ' arguments. Returns the new key.
    '***************************************************************************
    Friend Overloads Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal dtAbsentDate As System.Nullable(Of Date), _
            ByVal intAbsentBoatID As System.Nullable(Of Integer), _
            ByVal intAbsentReasonID As System.Nullable(Of Integer), _
            ByVal strAbsentNote As String _
        ) As Integer

        ' Transaction-aware version: both the insert and the identity query are enlisted in
        ' stTransaction, which must belong to scConnection; committing or rolling back is left to
        ' the caller.
        Try
            Const strSQL As String = "INSERT INTO [tblAbsent] ([AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote)"
            ' The transaction has to be passed to every command, because SqlClient rejects
            ' commands on a connection with a pending transaction unless they carry it.
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                If Not dtAbsentDate.HasValue Then
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                End If
                If Not intAbsentBoatID.HasValue Then
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                End If
                If Not intAbsentReasonID.HasValue Then
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                End If
                If strAbsentNote Is Nothing Then
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                End If
                Command.ExecuteNonQuery()
            End Using
            ' Get new Identity value.
            Using Command = New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The identity query shares the transaction so it runs in the same session as the
                ' insert; if the caller later rolls back, no row with the returned AbsentID
                ' remains.
                Insert = CInt(Command.ExecuteScalar())
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Function

    '***************************************************************************
    ' Overloaded method that inserts all columns with the value of arguments,
    ' both values and keys.
    '***************************************************************************
    Friend Overloads Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal intAbsentID As Integer, _
            ByVal dtAbsentDate As System.Nullable(Of Date), _
            ByVal intAbsentBoatID As System.Nullable(Of Integer), _
            ByVal intAbsentReasonID As System.Nullable(Of Integer), _
            ByVal strAbsentNote As String _
        )

        ' Explicit-key insert inside the caller's transaction; a rollback also removes the row,
        ' while the IDENTITY_INSERT switch is already turned back OFF within the batch itself.
        Try
            Const strSQL As String = "SET IDENTITY_INSERT [tblAbsent] ON; INSERT INTO [tblAbsent] ([AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentID, @AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote); SET IDENTITY_INSERT [tblAbsent] OFF"
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key argument goes in unchanged, so the caller is responsible for choosing an
                ' AbsentID the table will accept.
                Command.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID
                If Not dtAbsentDate.HasValue Then
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                End If
                If Not intAbsentBoatID.HasValue Then
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                End If
                If Not intAbsentReasonID.HasValue Then
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                End If
                If strAbsentNote Is Nothing Then
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                End If
                Command.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    '***************************************************************************
    ' Overloaded method that inserts all non-keys columns. Returns autogen. keys
    ' in the columns.
    '***************************************************************************
    Friend Overloads Shared Sub InsertAutoKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal drRow As clsDrtblAbsent _
        )
        ' Row-based insert inside stTransaction that writes the generated key back into drRow.
        Try
            Const strSQL As String = "INSERT INTO [tblAbsent] ([AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote)"
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow("AbsentDate")
                Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow("AbsentBoatID")
                Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow("AbsentReasonID")
                Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow("AbsentNote")
                ' The insert is only pending until the caller commits; other sessions may not see
                ' it before then, depending on their isolation level.
                Command.ExecuteNonQuery()
            End Using

            ' Get new Identity value.
            Using Command = New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' drRow("AbsentID") is set before the caller decides the transaction's outcome, so
                ' after a rollback the row still holds a key that refers to no stored record.
                drRow("AbsentID") = Command.ExecuteScalar()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblAbsent.InsertAutoKeys: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    '***************************************************************************
    ' Overloaded method that inserts all columns, keys included.
    '***************************************************************************
    Friend Overloads Shared Sub InsertManualKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal drRow As clsDrtblAbsent _
        )
        ' Inserts drRow with its own AbsentID inside the caller's transaction; nothing is
        ' committed here, and the connection stays open.
        Try
            Const strSQL As String = "SET IDENTITY_INSERT [tblAbsent] ON; INSERT INTO [tblAbsent] ([AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]) VALUES (@AbsentID, @AbsentDate, @AbsentBoatID, @AbsentReasonID, @AbsentNote); SET IDENTITY_INSERT [tblAbsent] OFF"
            Using Command = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Command.Parameters.Add("@AbsentID", SqlDbType.Int).Value = drRow("AbsentID")
                Command.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow("AbsentDate")
                Command.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow("AbsentBoatID")
                Command.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow("AbsentReasonID")
                Command.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow("AbsentNote")
                ' The ON, insert and OFF statements all run under stTransaction, so a rollback
                ' undoes the inserted row along with the rest of the caller's work.
                Command.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' As with the other manual-key routines, failures here are reported under the
            ' clsDbtblAbsent.Insert prefix.
            Throw New System.ApplicationException("clsDbtblAbsent.Insert: " & _
                "Error inserting record to table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    #End Region
End Class
