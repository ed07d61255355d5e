' Writes rows into, and reads rows from, the SQL Server table tblLocalConfig using parameterized
' INSERT, UPDATE and SELECT statements. Each write comes in three forms. One opens its own
' connection from g_strConnectionString and closes it. One runs on a caller's already-open
' connection. One also runs inside the caller's transaction. Values come either as separate
' arguments, from a clsDrtblLocalConfig row read by column name, or as caller-built SqlParameters
' whose names become the SET list. Every method rethrows ThreadAbortException unchanged and wraps
' any other failure in an ApplicationException that names the method and keeps the original as
' InnerException.
Partial Friend NotInheritable Class clsDbtblLocalConfig

#Region "Methods"

    ''' <summary>
    ''' Insert a row to the table "tblLocalConfig"
    ''' </summary>
    ''' <param name="guidLocalConfigID"></param>
    ''' <param name="strLocalConfigMachine"></param>
    ''' <param name="strLocalConfigKey"></param>
    ''' <param name="strLocalConfigValue"></param>
    Friend Shared Sub Insert(ByVal guidLocalConfigID As Guid, _
                             ByVal strLocalConfigMachine As String, _
                             ByVal strLocalConfigKey As String, _
                             ByVal strLocalConfigValue As String)
        ' The Try covers connecting as well as executing, so a failed Open, such as an unreachable
        ' server, is wrapped the same way as a failed INSERT.
        Try
            ' All four columns are supplied, including the ID, so the caller chooses the key. Any
            ' value the server rejects, such as a constraint violation, comes back as a server
            ' error and is wrapped below.
            Dim sSQL As String = "INSERT INTO [tblLocalConfig] ([LocalConfigID], [LocalConfigMachine], " & _
                                 "[LocalConfigKey], [LocalConfigValue]) VALUES (@LocalConfigID, " & _
                                 "@LocalConfigMachine, @LocalConfigKey, @LocalConfigValue)"

            ' g_strConnectionString is read on every call, so this overload opens a fresh
            ' connection each time. That connection is separate from any transaction the caller
            ' may hold on another connection.
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sSQL, cn)
                    ' Values travel as parameters rather than being spliced into the text, so
                    ' quotes inside a key or value need no escaping. VarChar parameters declared
                    ' without a size take their length from the value.
                    cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = guidLocalConfigID
                    ' If a string argument is Nothing, the parameter's Value is null. SqlClient
                    ' treats a null Value as not supplied, so the command fails instead of storing
                    ' NULL. The row-based methods can pass DBNull.Value instead.
                    cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = strLocalConfigMachine
                    cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = strLocalConfigKey
                    cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = strLocalConfigValue

                    ' The affected-row count is discarded, so returning normally means only that
                    ' the server accepted the statement.
                    cmd.ExecuteNonQuery()
                End Using
                ' This line runs only when the statement succeeds. On an exception, the Using
                ' block's disposal closes the connection instead.
                cn.Close()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            ' Rethrowing here keeps ThreadAbortException as its own type, so the general handler
            ' below never turns it into an ApplicationException.
            Throw
        Catch exc As Exception
            ' Keeping the original exception as InnerException leaves the underlying SqlException
            ' and its error details available to callers that unwrap it.
            Throw New ApplicationException("clsDbtblLocalConfig.Insert: Error inserting record to table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Insert

    ''' <summary>
    ''' Insert a row to the table "tblLocalConfig", with pre-determined ID(s) from a DataRow
    ''' </summary>
    ''' <param name="drRow"></param>
    Friend Shared Sub InsertManualKeys(ByVal drRow As clsDrtblLocalConfig)
        Try
            ' This is the same statement as Insert; only the source of the four values differs,
            ' coming from the row instead of from separate arguments.
            Dim sSQL As String = "INSERT INTO [tblLocalConfig] ([LocalConfigID], [LocalConfigMachine], " & _
                                 "[LocalConfigKey], [LocalConfigValue]) VALUES (@LocalConfigID, " & _
                                 "@LocalConfigMachine, @LocalConfigKey, @LocalConfigValue)"

            ' Like the first Insert, this opens its own connection, so the row is written at once
            ' and outside any transaction the caller holds elsewhere.
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sSQL, cn)
                    ' drRow("...") reads a field by column name as Object. A field holding
                    ' DBNull.Value is sent as SQL NULL. A column name missing from the row's table
                    ' throws ArgumentException, and a non-Guid ID fails at execution; both are
                    ' wrapped below.
                    cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = drRow("LocalConfigID")
                    cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = drRow("LocalConfigMachine")
                    cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = drRow("LocalConfigKey")
                    cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = drRow("LocalConfigValue")

                    ' The row object is not modified here: its RowState stays as it was, and
                    ' accepting or clearing its changes is left to the caller.
                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            ' Failures from this method carry the message prefix clsDbtblLocalConfig.Insert, the
            ' same text the Insert overloads produce.
            Throw New ApplicationException("clsDbtblLocalConfig.Insert: Error inserting record to table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'InsertManualKeys

    ''' <summary>
    ''' Insert a row to the table "tblLocalConfig"
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidLocalConfigID"></param>
    ''' <param name="strLocalConfigMachine"></param>
    ''' <param name="strLocalConfigKey"></param>
    ''' <param name="strLocalConfigValue"></param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidLocalConfigID As Guid, _
                             ByVal strLocalConfigMachine As String, _
                             ByVal strLocalConfigKey As String, _
                             ByVal strLocalConfigValue As String)
        ' This overload neither opens nor closes scConnection, which the caller owns and must pass
        ' already open. On a closed connection, ExecuteNonQuery throws InvalidOperationException,
        ' which reaches the caller wrapped.
        Try
            Dim sSQL As String = "INSERT INTO [tblLocalConfig] ([LocalConfigID], [LocalConfigMachine], " & _
                                 "[LocalConfigKey], [LocalConfigValue]) VALUES (@LocalConfigID, " & _
                                 "@LocalConfigMachine, @LocalConfigKey, @LocalConfigValue)"

            ' No transaction is attached here. SqlClient refuses a command without a transaction
            ' on a connection that has a pending local transaction, so inside a transaction use
            ' the overload that takes stTransaction.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = guidLocalConfigID
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = strLocalConfigMachine
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = strLocalConfigKey
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = strLocalConfigValue

                ' Disposing the command at End Using leaves scConnection open and usable for the
                ' caller's next statement.
                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Insert: Error inserting record to table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Insert

    ''' <summary>
    ''' Insert a row to the table "tblLocalConfig", with pre-determined ID(s) from a DataRow
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="drRow"></param>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal drRow As clsDrtblLocalConfig)
        Try
            Dim sSQL As String = "INSERT INTO [tblLocalConfig] ([LocalConfigID], [LocalConfigMachine], " & _
                                 "[LocalConfigKey], [LocalConfigValue]) VALUES (@LocalConfigID, " & _
                                 "@LocalConfigMachine, @LocalConfigKey, @LocalConfigValue)"

            ' The row's values are read as each parameter is added. Changes made to drRow after
            ' this call therefore do not reach the table until it is written again.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = drRow("LocalConfigID")
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = drRow("LocalConfigMachine")
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = drRow("LocalConfigKey")
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = drRow("LocalConfigValue")

                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Insert: Error inserting record to table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'InsertManualKeys

    ''' <summary>
    ''' Insert a row to the table "tblLocalConfig"
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="guidLocalConfigID"></param>
    ''' <param name="strLocalConfigMachine"></param>
    ''' <param name="strLocalConfigKey"></param>
    ''' <param name="strLocalConfigValue"></param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidLocalConfigID As Guid, _
                             ByVal strLocalConfigMachine As String, _
                             ByVal strLocalConfigKey As String, _
                             ByVal strLocalConfigValue As String)
        Try
            Dim sSQL As String = "INSERT INTO [tblLocalConfig] ([LocalConfigID], [LocalConfigMachine], " & _
                                 "[LocalConfigKey], [LocalConfigValue]) VALUES (@LocalConfigID, " & _
                                 "@LocalConfigMachine, @LocalConfigKey, @LocalConfigValue)"

            ' stTransaction must have been started on scConnection; a transaction from another
            ' connection, or one already completed, makes the command fail. Commit and rollback
            ' stay with the caller, so a wrapped failure here leaves the transaction open for the
            ' caller to roll back.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = guidLocalConfigID
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = strLocalConfigMachine
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = strLocalConfigKey
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = strLocalConfigValue

                ' Until the caller commits, this row exists only inside stTransaction and
                ' disappears if the caller rolls back.
                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Insert: Error inserting record to table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Insert

    ''' <summary>
    ''' Insert a row to the table "tblLocalConfig", with pre-determined ID(s) from a DataRow
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="drRow"></param>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                       ByVal drRow As clsDrtblLocalConfig)
        Try
            Dim sSQL As String = "INSERT INTO [tblLocalConfig] ([LocalConfigID], [LocalConfigMachine], " & _
                                 "[LocalConfigKey], [LocalConfigValue]) VALUES (@LocalConfigID, " & _
                                 "@LocalConfigMachine, @LocalConfigKey, @LocalConfigValue)"

            ' Within one caller transaction, several rows inserted through this method commit or
            ' roll back together.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = drRow("LocalConfigID")
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = drRow("LocalConfigMachine")
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = drRow("LocalConfigKey")
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = drRow("LocalConfigValue")

                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Insert: Error inserting record to table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'InsertManualKeys

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig"
    ''' </summary>
    ''' <param name="guidLocalConfigID"></param>
    ''' <param name="strLocalConfigMachine"></param>
    ''' <param name="strLocalConfigKey"></param>
    ''' <param name="strLocalConfigValue"></param>
    Friend Shared Sub Update(ByVal guidLocalConfigID As Guid, _
                             ByVal strLocalConfigMachine As String, _
                             ByVal strLocalConfigKey As String, _
                             ByVal strLocalConfigValue As String)
        Try
            ' The WHERE clause finds the row by LocalConfigID, and the SET list writes that same
            ' ID back. This form therefore never changes a row's key, only its machine, key and
            ' value columns.
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET [LocalConfigID] = @LocalConfigID, " & _
                                 "[LocalConfigMachine] = @LocalConfigMachine, [LocalConfigKey] = @LocalConfigKey, " & _
                                 "[LocalConfigValue] = @LocalConfigValue WHERE [LocalConfigID] = @LocalConfigID"

            ' As with the first Insert, a private connection is opened and closed per call, so
            ' each Update commits on its own.
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sSQL, cn)
                    cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = guidLocalConfigID
                    cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = strLocalConfigMachine
                    cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = strLocalConfigKey
                    cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = strLocalConfigValue

                    ' If no row has the given ID, zero rows are affected. Because the count is
                    ' discarded, the call still returns normally without any error.
                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            ' The message prefix names Update for every Update overload, so the wrapped text alone
            ' does not tell which form of the call failed.
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig", from a DataRow
    ''' </summary>
    ''' <param name="drRow"></param>
    Friend Shared Sub Update(ByVal drRow As clsDrtblLocalConfig)
        Try
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET [LocalConfigID] = @LocalConfigID, " & _
                                 "[LocalConfigMachine] = @LocalConfigMachine, [LocalConfigKey] = @LocalConfigKey, " & _
                                 "[LocalConfigValue] = @LocalConfigValue WHERE [LocalConfigID] = @LocalConfigID"

            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sSQL, cn)
                    ' drRow("LocalConfigID") returns the row's current version. If the ID was
                    ' edited in memory, the WHERE clause looks for the new ID, not the one
                    ' originally loaded, and may match nothing.
                    cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = drRow("LocalConfigID")
                    cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = drRow("LocalConfigMachine")
                    cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = drRow("LocalConfigKey")
                    cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = drRow("LocalConfigValue")

                    ' Each column is overwritten with whatever the row currently holds. A field
                    ' that is DBNull in the row is stored as NULL even if it was never edited.
                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig", with SqlParameters
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Sub Update(ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            ' Each parameter becomes one assignment named after itself, so every parameter name,
            ' without its @, must be a column name of tblLocalConfig.
            Dim alAssignments As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                ' The check runs before any connection is opened. A parameter created without a
                ' name has an empty ParameterName and is rejected too. The ApplicationException
                ' thrown here is caught by the general handler below and wrapped again, so its
                ' text ends up after the Update prefix.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' TrimStart strips the leading @ to form the bracketed column name, while the
                ' right-hand side keeps the full parameter name that the server binds.
                alAssignments.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            ' For example, parameters @LocalConfigKey and @LocalConfigValue give SET
            ' [LocalConfigKey] = @LocalConfigKey, [LocalConfigValue] = @LocalConfigValue. With an
            ' empty ParamArray, the text ends at SET and the server rejects it, which is reported
            ' through the wrapped exception.
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET " & _
                                 String.Join(", ", alAssignments.ToArray()) & ""

            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sSQL, cn)
                    ' AddRange attaches the caller's own SqlParameter objects, whose types and
                    ' values the caller set. A SqlParameter can sit in only one command's
                    ' collection, so pass parameters not already added to another command.
                    cmd.Parameters.AddRange(aspParams)

                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig"
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidLocalConfigID"></param>
    ''' <param name="strLocalConfigMachine"></param>
    ''' <param name="strLocalConfigKey"></param>
    ''' <param name="strLocalConfigValue"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidLocalConfigID As Guid, _
                             ByVal strLocalConfigMachine As String, _
                             ByVal strLocalConfigKey As String, _
                             ByVal strLocalConfigValue As String)
        Try
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET [LocalConfigID] = @LocalConfigID, " & _
                                 "[LocalConfigMachine] = @LocalConfigMachine, [LocalConfigKey] = @LocalConfigKey, " & _
                                 "[LocalConfigValue] = @LocalConfigValue WHERE [LocalConfigID] = @LocalConfigID"

            ' The transaction rule noted for the connection-only Insert applies here too: on a
            ' connection with a pending transaction, use the overload that takes stTransaction.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = guidLocalConfigID
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = strLocalConfigMachine
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = strLocalConfigKey
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = strLocalConfigValue

                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig", from a DataRow
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="drRow"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal drRow As clsDrtblLocalConfig)
        Try
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET [LocalConfigID] = @LocalConfigID, " & _
                                 "[LocalConfigMachine] = @LocalConfigMachine, [LocalConfigKey] = @LocalConfigKey, " & _
                                 "[LocalConfigValue] = @LocalConfigValue WHERE [LocalConfigID] = @LocalConfigID"

            ' This is the row-based update on the caller's open connection, useful for writing
            ' many edited rows without reconnecting for each one.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = drRow("LocalConfigID")
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = drRow("LocalConfigMachine")
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = drRow("LocalConfigKey")
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = drRow("LocalConfigValue")

                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig", with SqlParameters
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim alAssignments As New List(Of String)
            ' The name check and SET-list building match the parameterless-connection form above;
            ' only where the statement runs differs.
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                alAssignments.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET " & _
                                 String.Join(", ", alAssignments.ToArray()) & ""

            ' The built statement runs on the caller's connection; nothing here opens, closes or
            ' commits it.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig"
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="guidLocalConfigID"></param>
    ''' <param name="strLocalConfigMachine"></param>
    ''' <param name="strLocalConfigKey"></param>
    ''' <param name="strLocalConfigValue"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidLocalConfigID As Guid, _
                             ByVal strLocalConfigMachine As String, _
                             ByVal strLocalConfigKey As String, _
                             ByVal strLocalConfigValue As String)
        Try
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET [LocalConfigID] = @LocalConfigID, " & _
                                 "[LocalConfigMachine] = @LocalConfigMachine, [LocalConfigKey] = @LocalConfigKey, " & _
                                 "[LocalConfigValue] = @LocalConfigValue WHERE [LocalConfigID] = @LocalConfigID"

            ' All three columns and the unchanged ID are written inside stTransaction, and they
            ' become permanent only when the caller commits.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = guidLocalConfigID
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = strLocalConfigMachine
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = strLocalConfigKey
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = strLocalConfigValue

                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig", from a DataRow
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="drRow"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal drRow As clsDrtblLocalConfig)
        Try
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET [LocalConfigID] = @LocalConfigID, " & _
                                 "[LocalConfigMachine] = @LocalConfigMachine, [LocalConfigKey] = @LocalConfigKey, " & _
                                 "[LocalConfigValue] = @LocalConfigValue WHERE [LocalConfigID] = @LocalConfigID"

            ' The row's current values are written inside the caller's transaction. A later
            ' rollback undoes the table change but does not restore any values in drRow.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@LocalConfigID", SqlDbType.UniqueIdentifier).Value = drRow("LocalConfigID")
                cmd.Parameters.Add("@LocalConfigMachine", SqlDbType.VarChar).Value = drRow("LocalConfigMachine")
                cmd.Parameters.Add("@LocalConfigKey", SqlDbType.VarChar).Value = drRow("LocalConfigKey")
                cmd.Parameters.Add("@LocalConfigValue", SqlDbType.VarChar).Value = drRow("LocalConfigValue")

                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

    ''' <summary>
    ''' Update a row in the table "tblLocalConfig", with SqlParameters
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim alAssignments As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                alAssignments.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            Dim sSQL As String = "UPDATE [tblLocalConfig] SET " & _
                                 String.Join(", ", alAssignments.ToArray()) & ""

            ' The assignments built from the parameter names run inside stTransaction, so an
            ' earlier insert in the same transaction is already visible to this statement.
            Using cmd As New SqlClient.SqlCommand(sSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                ' Any server error here is wrapped and rethrown without touching stTransaction, so
                ' rolling back remains the caller's decision.
                cmd.ExecuteNonQuery()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Update: Error updating record in table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try
    End Sub 'Update

#End Region 'Methods

#Region "Data retrieval methods"

    ''' <summary>
    ''' Get the first row from the table "tblLocalConfig", as a clsDrtblLocalConfig object
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtblLocalConfig
        ' The result stays Nothing unless a row is read; this is how an empty table is reported to
        ' the caller.
        Dim drRecord As clsDrtblLocalConfig = Nothing
        Try
            ' There is no WHERE or ORDER BY, so every row is read and the server decides which
            ' comes first. Any rows after the first are discarded.
            Dim sSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                                 "[LocalConfigValue] FROM [tblLocalConfig]"

            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sSQL, cn)
                    ' Fill leaves the connection open afterwards because it was already open. The
                    ' adapter closes only connections it opened itself.
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        ' DirectCast below expects the typed table to create its rows as
                        ' clsDrtblLocalConfig. If it does not, the InvalidCastException is wrapped
                        ' like any other error.
                        Using dtResult As New clsDttblLocalConfig
                            da.Fill(dtResult)
                            If dtResult.Rows.Count > 0 Then
                                ' The row outlives the Using block that disposes dtResult and
                                ' stays attached to that table. Edits a caller makes to it reach
                                ' the database only through one of the Update overloads.
                                drRecord = DirectCast(dtResult.Rows(0), clsDrtblLocalConfig)
                            End If
                        End Using
                    End Using
                End Using
                cn.Close()
            End Using
        Catch excThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.GetDataRow: Error retrieving data from table ""tblLocalConfig"": " & _
                                            exc.Message, exc)
        End Try

        ' The return sits after the Try so an empty table and a found row leave by the same path;
        ' every failure has already thrown.
        Return drRecord
    End Function

#End Region 'Data retrieval methods

End Class 'clsDbtblLocalConfig
