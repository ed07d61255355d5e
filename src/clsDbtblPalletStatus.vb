Partial Friend NotInheritable Class clsDbtblPalletStatus
#Region " Data Access Methods "

    ''' <summary>
    ''' Insert record to the "tblPalletStatus" table. Returns autoincrement key (PalletStatus)
    ''' </summary>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription</param>
    ''' <returns>Value of the autoincrement key (PalletStatus)</returns>
    ''' <remarks>For tables without autoincrement keys, or to insert value to autoincrement key,
    ''' use method Insert(params System.Data.SqlClient.SqlParameter[] aspParams) instead</remarks>
    Friend Shared Function Insert( _
            ByVal strPalletstatusDescription As String _
            ) As Integer

        ' This overload opens and disposes its own connection. The insert and the key read must
        ' share that one connection, because the key query depends on the session.
        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [tblPalletStatus] ([PalletstatusDescription]) " & _
                        "VALUES (@PalletstatusDescription)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                    If strPalletstatusDescription Is Nothing Then
                        ' SqlClient treats a parameter whose Value is Nothing as not supplied, and
                        ' the command then fails. Nothing is therefore sent as DBNull.Value, which
                        ' stores SQL NULL.
                        scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                ' SELECT @@Identity reads the last identity value created on this connection. It
                ' must run on the same open connection right after the insert, before any other
                ' insert on it. A separate connection would not see the value.
                Using scIdCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                    ' @@Identity comes back as a numeric value and CInt narrows it to Integer. If
                    ' no identity value was generated, the result is DBNull and CInt throws. A
                    ' value beyond the Integer range also throws. Either way, the catch below
                    ' wraps the exception.
                    Insert = CInt(scIdCommand.ExecuteScalar())
                End Using

                ' End Using disposes the connection as well, so it is also released when an
                ' exception leaves the block.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            ' Every failure is rethrown as ApplicationException naming the method and table. The
            ' original exception is kept as InnerException for the caller to inspect.
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table, specifying value for every column, including autoincrement keys.
    ''' To get value of autoincrement key for rows already inserted, use method Insert(string strPalletstatusDescription).
    ''' </summary>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription</param>
    ''' <remarks>To insert rows without value for autoincrement key, use 
    ''' method Insert(string strPalletstatusDescription) instead.</remarks>
    Friend Shared Sub Insert( _
            ByVal intPalletStatus As Integer, _
            ByVal strPalletstatusDescription As String _
            )

        ' Opens its own connection and runs one INSERT with an explicit key. Nothing is returned,
        ' so the caller already knows the key.
        Try
            Dim strQuery As String
            strQuery = "SET IDENTITY_INSERT [tblPalletStatus] ON; INSERT INTO [tblPalletStatus] ([PalletStatus], [PalletstatusDescription]) " & _
                        "VALUES (@PalletStatus, @PalletstatusDescription); SET IDENTITY_INSERT [tblPalletStatus] OFF"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' The caller supplies the key value, so nothing is generated by this insert
                    ' and no key is read back.
                    scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                    If strPalletstatusDescription Is Nothing Then
                        scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table. Returns row inserted.
    ''' </summary>
    ''' <param name="drRow">DataRow to be inserted.</param>
    Friend Shared Sub InsertAutoKeys( _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [tblPalletStatus] ([PalletstatusDescription]) " & _
                        "VALUES (@PalletstatusDescription)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' The DataRow indexer already returns DBNull.Value for a null column, so the
                    ' value goes straight in without the Nothing check the string overloads need.
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                    scCommand.ExecuteNonQuery()
                End Using

                Using scIdCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                    ' The generated key is written back into the caller's row, so after return
                    ' drRow holds the database key. The raw scalar is stored and the DataRow
                    ' converts it to the column's type.
                    drRow("PalletStatus") = scIdCommand.ExecuteScalar()
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.InsertAutoKeys: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table, specifying value for every column, including autoincrement keys.
    ''' To get a value of autoincrement key for rows already inserted, use method InsertAutoKeys(clsDrtblPalletStatus drRow).
    ''' </summary>
    ''' <param name="drRow">DataRow to be inserted.</param>
    ''' <remarks>To insert rows without value for autoincrement key, use InsertAutoKeys(clsDrtblPalletStatus drRow) instead.</remarks>
    Friend Shared Sub InsertManualKeys( _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        ' Both column values come from the row's current version. The row itself is not changed by
        ' this insert.
        Try
            Dim strQuery As String
            strQuery = "SET IDENTITY_INSERT [tblPalletStatus] ON; INSERT INTO [tblPalletStatus] ([PalletStatus], [PalletstatusDescription]) " & _
                        "VALUES (@PalletStatus, @PalletstatusDescription); SET IDENTITY_INSERT [tblPalletStatus] OFF"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' The key is taken from the row as it is. A DBNull key in the row is sent to
                    ' the server as SQL NULL.
                    scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record to the "tblPalletStatus" table. Returns autoincrement key (PalletStatus)
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription</param>
    ''' <returns>Value of the autoincrement key (PalletStatus)</returns>
    ''' <remarks>For tables without autoincrement keys, or to insert value to autoincrement key,
    ''' use method Insert(SqlConnection scConnection, params System.Data.SqlClient.SqlParameter[] aspParams) instead</remarks>
    Friend Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal strPalletstatusDescription As String _
            ) As Integer

        ' This overload uses the caller's connection as it is. The connection must already be
        ' open, and it is neither opened nor closed here, even on failure.
        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [tblPalletStatus] ([PalletstatusDescription]) " & _
                        "VALUES (@PalletstatusDescription)"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                If strPalletstatusDescription Is Nothing Then
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

            ' This must use the same connection as the insert above. Another insert issued on that
            ' connection in between would change the value returned.
            Using scIdCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                Insert = CInt(scIdCommand.ExecuteScalar())
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table, specifying value for every column, including autoincrement keys.
    ''' To get value of autoincrement key for rows already inserted, use method Insert(SqlConnection scConnection, string strPalletstatusDescription).
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription</param>
    ''' <remarks>To insert rows without value for autoincrement key, use 
    ''' method Insert(SqlConnection scConnection, string strPalletstatusDescription) instead.</remarks>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intPalletStatus As Integer, _
            ByVal strPalletstatusDescription As String _
            )

        Try
            Dim strQuery As String
            strQuery = "SET IDENTITY_INSERT [tblPalletStatus] ON; INSERT INTO [tblPalletStatus] ([PalletStatus], [PalletstatusDescription]) " & _
                        "VALUES (@PalletStatus, @PalletstatusDescription); SET IDENTITY_INSERT [tblPalletStatus] OFF"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                If strPalletstatusDescription Is Nothing Then
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table. Returns row inserted.
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="drRow">DataRow to be inserted.</param>
    Friend Shared Sub InsertAutoKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        ' The caller's open connection is used for both the insert and the key read, and it stays
        ' open afterwards.
        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [tblPalletStatus] ([PalletstatusDescription]) " & _
                        "VALUES (@PalletstatusDescription)"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                scCommand.ExecuteNonQuery()
            End Using

            ' The key is read on the caller's connection immediately after the insert. Anything
            ' the caller runs on this connection between the two commands would change the result.
            Using scIdCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                drRow("PalletStatus") = scIdCommand.ExecuteScalar()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.InsertAutoKeys: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table, specifying value for every column, including autoincrement keys.
    ''' To get a value of autoincrement key for rows already inserted, use method InsertAutoKeys(SqlConnection scConnection, clsDrtblPalletStatus drRow).
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="drRow">DataRow to be inserted.</param>
    ''' <remarks>To insert rows without value for autoincrement key, use InsertAutoKeys(SqlConnection scConnection, clsDrtblPalletStatus drRow) instead.</remarks>
    Friend Shared Sub InsertManualKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        ' The caller's connection is used and left open. The row is only read, never written back.
        Try
            Dim strQuery As String
            strQuery = "SET IDENTITY_INSERT [tblPalletStatus] ON; INSERT INTO [tblPalletStatus] ([PalletStatus], [PalletstatusDescription]) " & _
                        "VALUES (@PalletStatus, @PalletstatusDescription); SET IDENTITY_INSERT [tblPalletStatus] OFF"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record to the "tblPalletStatus" table. Returns autoincrement key (PalletStatus)
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="stTransaction">Transaction to be used.</param>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription</param>
    ''' <returns>Value of the autoincrement key (PalletStatus)</returns>
    ''' <remarks>For tables without autoincrement keys, or to insert value to autoincrement key,
    ''' use method Insert(SqlConnection scConnection, SqlTransaction stTransaction, params System.Data.SqlClient.SqlParameter[] aspParams) instead</remarks>
    Friend Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal strPalletstatusDescription As String _
            ) As Integer

        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [tblPalletStatus] ([PalletstatusDescription]) " & _
                        "VALUES (@PalletstatusDescription)"

            ' Both commands here are enlisted in stTransaction. SqlClient rejects any command on a
            ' connection with a pending local transaction unless that command's Transaction is
            ' set, so the key query below passes it too.
            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
                If strPalletstatusDescription Is Nothing Then
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

            ' This runs inside the caller's transaction. The returned key belongs to a row that
            ' disappears if the caller rolls back.
            Using scIdCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                Insert = CInt(scIdCommand.ExecuteScalar())
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table, specifying value for every column, including autoincrement keys.
    ''' To get value of autoincrement key for rows already inserted, use method Insert(SqlConnection scConnection, SqlTransaction stTransaction, string strPalletstatusDescription).
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="stTransaction">Transaction to be used.</param>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription</param>
    ''' <remarks>To insert rows without value for autoincrement key, use 
    ''' method Insert(SqlConnection scConnection, SqlTransaction stTransaction, string strPalletstatusDescription) instead.</remarks>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal intPalletStatus As Integer, _
            ByVal strPalletstatusDescription As String _
            )

        Try
            Dim strQuery As String
            strQuery = "SET IDENTITY_INSERT [tblPalletStatus] ON; INSERT INTO [tblPalletStatus] ([PalletStatus], [PalletstatusDescription]) " & _
                        "VALUES (@PalletStatus, @PalletstatusDescription); SET IDENTITY_INSERT [tblPalletStatus] OFF"

            ' Runs in the caller's transaction. The inserted row stays uncommitted until the
            ' caller commits.
            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                If strPalletstatusDescription Is Nothing Then
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table. Returns row inserted.
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="stTransaction">Transaction to be used.</param>
    ''' <param name="drRow">DataRow to be inserted.</param>
    Friend Shared Sub InsertAutoKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        ' Both commands are enlisted in stTransaction, so the key written into drRow refers to a
        ' row that is undone on rollback.
        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [tblPalletStatus] ([PalletstatusDescription]) " & _
                        "VALUES (@PalletstatusDescription)"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                scCommand.ExecuteNonQuery()
            End Using

            Using scIdCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                drRow("PalletStatus") = scIdCommand.ExecuteScalar()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.InsertAutoKeys: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record in the "tblPalletStatus" table, specifying value for every column, including autoincrement keys.
    ''' To get a value of autoincrement key for rows already inserted, use method InsertAutoKeys(SqlConnection scConnection, SqlTransaction stTransaction, clsDrtblPalletStatus drRow).
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="stTransaction">Transaction to be used.</param>
    ''' <param name="drRow">DataRow to be inserted.</param>
    ''' <remarks>To insert rows without value for autoincrement key, use InsertAutoKeys(SqlConnection scConnection, SqlTransaction stTransaction, clsDrtblPalletStatus drRow) instead.</remarks>
    Friend Shared Sub InsertManualKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        ' Runs in the caller's transaction on the caller's connection. Nothing here commits or
        ' rolls back.
        Try
            Dim strQuery As String
            strQuery = "SET IDENTITY_INSERT [tblPalletStatus] ON; INSERT INTO [tblPalletStatus] ([PalletStatus], [PalletstatusDescription]) " & _
                        "VALUES (@PalletStatus, @PalletstatusDescription); SET IDENTITY_INSERT [tblPalletStatus] OFF"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Insert: Error inserting record to table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "tblPalletStatus" table.
    ''' </summary>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription. </param>
    Friend Shared Sub Update( _
            ByVal intPalletStatus As Integer, _
            ByVal strPalletstatusDescription As String _
            )

        ' Opens its own connection and updates only PalletstatusDescription. The key is used
        ' solely to find the row.
        Try
            Dim strQuery As String
            strQuery = "UPDATE [tblPalletStatus] SET" & _
                        " [PalletstatusDescription] = @PalletstatusDescription" & _
                        " WHERE [PalletStatus] = @PalletStatus"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                    If strPalletstatusDescription Is Nothing Then
                        scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                    End If

                    ' No row count is checked. If no row has this PalletStatus, the update changes
                    ' nothing and returns without error.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Update: Error updating record in table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "tblPalletStatus" table.
    ''' </summary>
    ''' <param name="drRow">DataRow to be updated.</param>
    Friend Shared Sub Update( _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        ' Writes the row's current PalletstatusDescription to the database. The DataRow's state is
        ' left unchanged, so it is not marked as accepted.
        Try
            Dim strQuery As String
            strQuery = "UPDATE [tblPalletStatus] SET" & _
                        " [PalletstatusDescription] = @PalletstatusDescription" & _
                        " WHERE [PalletStatus] = @PalletStatus"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' The key comes from the row's current value. If the key column itself was
                    ' edited, the WHERE clause matches the new value, not the one originally
                    ' loaded.
                    scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Update: Error updating record in table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "tblPalletStatus" table.
    ''' </summary>
    ''' <param name="aspParams">Array of parameters to be used in SET part of UPDATE statement. Parameter name should match column name.</param>
    ''' <remarks>Since array of parameters passed to method is not strong typed in any manner, it's calling code responsibility to ensure that 
    ''' each parameter passed has appropriate type, size and precision.</remarks> 
    Friend Shared Sub Update( _
            ByVal intPalletStatus As Integer, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            )
        ' The SET list is built at run time from the parameter names. The names become column
        ' identifiers in the SQL text, and only the values are sent as parameters.
        Dim strQuery As String
        Dim lst As New List(Of String)
        Try
            ' Generate param list
            For Each sp As SqlClient.SqlParameter In aspParams
                ' Names are checked before any connection opens, so a bad name fails without a
                ' database round trip. The throw is still inside Try, so the caller gets it
                ' wrapped in a second ApplicationException.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                ' The column name is the parameter name without its leading '@'. For example,
                ' "@PalletstatusDescription" becomes "[PalletstatusDescription] =
                ' @PalletstatusDescription". Each name must therefore match a column of
                ' tblPalletStatus exactly.
                lst.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next

            ' If aspParams is empty, the SET list is empty and the server rejects "UPDATE
            ' [tblPalletStatus] SET  WHERE ...". That failure reaches the caller wrapped as
            ' ApplicationException.
            strQuery = "UPDATE [tblPalletStatus] SET " & String.Join(", ", lst.ToArray()) & " WHERE [PalletStatus] = @PalletStatus"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' The key travels as @PalletStatus, so aspParams must not contain a parameter
                    ' with that name as well.
                    scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                    ' The caller's SqlParameter objects are attached to this command's collection.
                    ' SqlClient will not add a parameter that already belongs to another
                    ' collection, so each call needs fresh parameter objects.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Update: Error updating record in table ""tblPalletStatus"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "tblPalletStatus" table.
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription. </param>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intPalletStatus As Integer, _
            ByVal strPalletstatusDescription As String _
            )

        ' The caller's connection must be open and stays open. Passing Nothing for the description
        ' stores SQL NULL.
        Try
            Dim strQuery As String
            strQuery = "UPDATE [tblPalletStatus] SET" & _
                        " [PalletstatusDescription] = @PalletstatusDescription" & _
                        " WHERE [PalletStatus] = @PalletStatus"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                If strPalletstatusDescription Is Nothing Then
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Update: Error updating record in table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "tblPalletStatus" table.
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="drRow">DataRow to be updated.</param>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal drRow As clsDbtblPalletStatus.clsDrtblPalletStatus _
            )

        Try
            Dim strQuery As String
            strQuery = "UPDATE [tblPalletStatus] SET" & _
                        " [PalletstatusDescription] = @PalletstatusDescription" & _
                        " WHERE [PalletStatus] = @PalletStatus"

            ' Both values come from the row's current version on the caller's connection. A
            ' missing key means no row changes and no error is raised.
            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Update: Error updating record in table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "tblPalletStatus" table.
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="aspParams">Array of parameters to be used in SET part of UPDATE statement. Parameter name should match column name.</param>
    ''' <remarks>Since array of parameters passed to method is not strong typed in any manner, it's calling code responsibility to ensure that 
    ''' each parameter passed has appropriate type, size and precision.</remarks>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intPalletStatus As Integer, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            )
        ' Same rules as the overload that opens its own connection. Here the caller's open
        ' connection is used and left open afterwards.
        Dim strQuery As String
        Dim lst As New List(Of String)
        Try
            ' Generate param list
            For Each sp As SqlClient.SqlParameter In aspParams
                ' This check runs before the command is built, so no SQL is sent when a name lacks
                ' the '@' prefix.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                lst.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next

            ' An empty aspParams produces an empty SET list, and the server rejects the statement.
            strQuery = "UPDATE [tblPalletStatus] SET " & String.Join(", ", lst.ToArray()) & " WHERE [PalletStatus] = @PalletStatus"

            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                ' The caller's parameter objects join this command's collection, so they cannot be
                ' reused in another command.
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Update: Error updating record in table ""tblPalletStatus"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "tblPalletStatus" table.
    ''' </summary>
    ''' <param name="scConnection">Database connection to be used. Connection should be opened.</param>
    ''' <param name="stTransaction">Transaction to be used.</param>
    ''' <param name="strPalletstatusDescription">Value for column PalletstatusDescription. </param>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal intPalletStatus As Integer, _
            ByVal strPalletstatusDescription As String _
            )

        ' The update runs inside the caller's transaction. The new description is visible to other
        ' sessions only after the caller commits.
        Try
            Dim strQuery As String
            strQuery = "UPDATE [tblPalletStatus] SET" & _
                        " [PalletstatusDescription] = @PalletstatusDescription" & _
                        " WHERE [PalletStatus] = @PalletStatus"

            ' The command must carry stTransaction. SqlClient refuses to execute it on a
            ' connection with a pending local transaction otherwise.
            Using scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = intPalletStatus
                If strPalletstatusDescription Is Nothing Then
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = strPalletstatusDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This type of exception occurs because of Response.End() or Server.Transfer(). 
            ' Do not log this type of exception. Simply rethrow it.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Update: Error updating record in table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Sub

#End Region ' Data Access Methods
End Class
