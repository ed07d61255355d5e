' Writes rows of the tblPalletSetup table in SQL Server through parameterized ADO.NET commands,
' using only locals, so the methods keep no state between calls. Each insert and update comes in
' three forms. One opens and disposes its own connection from g_strConnectionString. One runs on a
' connection the caller has already opened. One also enlists the command in the caller's
' SqlTransaction. Values arrive either as typed arguments, where a Nothing bin count becomes
' DBNull, or from a clsDrtblPalletSetup row read by column name. Updates find rows by the
' PalletSetupSpecies and PalletSetupDestination pair, and every failure except a thread abort is
' rethrown as an ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletSetup

    ' -- Insert
    Friend Shared Sub Insert(ByVal intPalletSetupID As Integer, _
                             ByVal intPalletSetupSpecies As Integer, _
                             ByVal intPalletSetupDestination As Integer, _
                             ByVal intPalletSetupBins As Integer?)
        Try
            ' Turning IDENTITY_INSERT ON lets the batch supply PalletSetupID itself instead of
            ' leaving it to the server. The setting belongs to the connection's session, and SQL
            ' Server allows it for only one table per session at a time, so the same batch turns
            ' it OFF again after the insert rather than leaving it set on the session.
            Dim strSQL As String = "SET IDENTITY_INSERT [tblPalletSetup] ON; INSERT INTO [tblPalletSetup] (" & _
                  "[PalletSetupID], " & _
                  "[PalletSetupSpecies], " & _
                  "[PalletSetupDestination], " & _
                  "[PalletSetupBins]" & _
               ") VALUES (" & _
                  "@PalletSetupID, " & _
                  "@PalletSetupSpecies, " & _
                  "@PalletSetupDestination, " & _
                  "@PalletSetupBins" & _
               "); SET IDENTITY_INSERT [tblPalletSetup] OFF"

            ' See connection string in mdlDeclaration
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection must be open before ExecuteNonQuery. The Using block closes and
                ' disposes it even when the command throws, so the error path does not leave it
                ' open.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add parameters to command with values
                    scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = intPalletSetupID
                    scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                    scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                    ' A boxed empty Integer? is Nothing, and a parameter whose Value is Nothing
                    ' counts as not supplied, so SQL Server would reject the command; DBNull.Value
                    ' is what stores NULL. Example: Insert(5, 2, 3, Nothing) writes NULL to
                    ' PalletSetupBins, while Insert(5, 2, 3, 40) writes 40.
                    If intPalletSetupBins Is Nothing Then
                        scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = intPalletSetupBins
                    End If

                    ' The affected-row count is discarded. A rejected insert, such as a duplicate
                    ' key, raises a SqlException, which the generic Catch below wraps.
                    scCommand.ExecuteNonQuery()
                End Using

                ' This explicit Close only matters on the success path, because End Using disposes
                ' the connection in every case.
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            ' Any failure inside the Try lands here, including a bad connection string, a failed
            ' Open or a SqlException from the server. The original is kept as InnerException and
            ' its message is appended to the method and table prefix. The ThreadAbortException
            ' Catch above must stay first, because the first matching Catch wins and this one
            ' would otherwise wrap the abort.
            Throw New System.ApplicationException("clsDbtblPalletSetup.Insert: Error inserting record to table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same insert as the typed overload above, but reads the four values from drRow by
    ''' column name. The row's indexer must therefore accept exactly these column names.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal drRow As clsDrtblPalletSetup)
        Try
            Dim strSQL As String = "SET IDENTITY_INSERT [tblPalletSetup] ON; INSERT INTO [tblPalletSetup] (" & _
                  "[PalletSetupID], " & _
                  "[PalletSetupSpecies], " & _
                  "[PalletSetupDestination], " & _
                  "[PalletSetupBins]" & _
               ") VALUES (" & _
                  "@PalletSetupID, " & _
                  "@PalletSetupSpecies, " & _
                  "@PalletSetupDestination, " & _
                  "@PalletSetupBins" & _
               "); SET IDENTITY_INSERT [tblPalletSetup] OFF"

            ' See connection string in mdlDeclaration
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add parameters to command with values
                    scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = drRow("PalletSetupID")
                    scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = drRow("PalletSetupSpecies")
                    scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = drRow("PalletSetupDestination")
                    ' Unlike the typed overloads, this has no Nothing-to-DBNull step, so whatever
                    ' the row returns for an empty bin count is sent unchanged. A Nothing value
                    ' would leave the parameter unsupplied and the server would reject the
                    ' command.
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = drRow("PalletSetupBins")

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Insert: Error inserting record to table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the insert on a connection the caller owns. It must already be open, and this method
    ''' never opens, closes or disposes it, so several calls can share one connection. A connection
    ''' with a pending local transaction needs the transaction overload instead, because SqlClient
    ''' refuses to execute a command there unless its Transaction is set.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletSetupID As Integer, _
                             ByVal intPalletSetupSpecies As Integer, _
                             ByVal intPalletSetupDestination As Integer, _
                             ByVal intPalletSetupBins As Integer?)
        Try
            Dim strSQL As String = "SET IDENTITY_INSERT [tblPalletSetup] ON; INSERT INTO [tblPalletSetup] (" & _
                  "[PalletSetupID], " & _
                  "[PalletSetupSpecies], " & _
                  "[PalletSetupDestination], " & _
                  "[PalletSetupBins]" & _
               ") VALUES (" & _
                  "@PalletSetupID, " & _
                  "@PalletSetupSpecies, " & _
                  "@PalletSetupDestination, " & _
                  "@PalletSetupBins" & _
               "); SET IDENTITY_INSERT [tblPalletSetup] OFF"

            ' Only the command is disposed here; the caller's connection stays open after both
            ' success and failure.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = intPalletSetupID
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                If intPalletSetupBins Is Nothing Then
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = intPalletSetupBins
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Insert: Error inserting record to table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row-based counterpart of the caller-connection Insert. drRow supplies the four values by
    ''' column name, and the connection must be open beforehand and stays open afterwards.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal drRow As clsDrtblPalletSetup)
        Try
            Dim strSQL As String = "SET IDENTITY_INSERT [tblPalletSetup] ON; INSERT INTO [tblPalletSetup] (" & _
                  "[PalletSetupID], " & _
                  "[PalletSetupSpecies], " & _
                  "[PalletSetupDestination], " & _
                  "[PalletSetupBins]" & _
               ") VALUES (" & _
                  "@PalletSetupID, " & _
                  "@PalletSetupSpecies, " & _
                  "@PalletSetupDestination, " & _
                  "@PalletSetupBins" & _
               "); SET IDENTITY_INSERT [tblPalletSetup] OFF"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = drRow("PalletSetupID")
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = drRow("PalletSetupSpecies")
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = drRow("PalletSetupDestination")
                scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = drRow("PalletSetupBins")

                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Insert: Error inserting record to table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional form: the insert runs inside stTransaction, which must belong to scConnection,
    ''' so it stands or falls with the caller's other work in that transaction. This method never
    ''' commits or rolls back; on failure it only rethrows, and the caller decides the transaction's
    ''' outcome.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPalletSetupID As Integer, _
                             ByVal intPalletSetupSpecies As Integer, _
                             ByVal intPalletSetupDestination As Integer, _
                             ByVal intPalletSetupBins As Integer?)
        Try
            Dim strSQL As String = "SET IDENTITY_INSERT [tblPalletSetup] ON; INSERT INTO [tblPalletSetup] (" & _
                  "[PalletSetupID], " & _
                  "[PalletSetupSpecies], " & _
                  "[PalletSetupDestination], " & _
                  "[PalletSetupBins]" & _
               ") VALUES (" & _
                  "@PalletSetupID, " & _
                  "@PalletSetupSpecies, " & _
                  "@PalletSetupDestination, " & _
                  "@PalletSetupBins" & _
               "); SET IDENTITY_INSERT [tblPalletSetup] OFF"

            ' Passing stTransaction is required, because SqlClient will not execute a command on a
            ' connection with a pending local transaction unless the command's Transaction is that
            ' transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = intPalletSetupID
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                If intPalletSetupBins Is Nothing Then
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = intPalletSetupBins
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Insert: Error inserting record to table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row-based, transactional insert. The same ownership rules apply as for the transactional
    ''' Insert, and the bin count is sent exactly as read from the row, with no Nothing-to-DBNull
    ''' mapping.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblPalletSetup)
        Try
            Dim strSQL As String = "SET IDENTITY_INSERT [tblPalletSetup] ON; INSERT INTO [tblPalletSetup] (" & _
                  "[PalletSetupID], " & _
                  "[PalletSetupSpecies], " & _
                  "[PalletSetupDestination], " & _
                  "[PalletSetupBins]" & _
               ") VALUES (" & _
                  "@PalletSetupID, " & _
                  "@PalletSetupSpecies, " & _
                  "@PalletSetupDestination, " & _
                  "@PalletSetupBins" & _
               "); SET IDENTITY_INSERT [tblPalletSetup] OFF"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = drRow("PalletSetupID")
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = drRow("PalletSetupSpecies")
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = drRow("PalletSetupDestination")
                scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = drRow("PalletSetupBins")

                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Insert: Error inserting record to table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ' -- Update
    Friend Shared Sub Update(ByVal intPalletSetupID As Integer, _
                             ByVal intPalletSetupSpecies As Integer, _
                             ByVal intPalletSetupDestination As Integer, _
                             ByVal intPalletSetupBins As Integer?)
        Try
            ' Rows are located by the PalletSetupSpecies and PalletSetupDestination pair, while
            ' PalletSetupID and PalletSetupBins are rewritten, so this method cannot move a row to
            ' another species or destination. Every row matching the pair is updated, and if none
            ' matches, nothing changes and no error is raised.
            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  "[PalletSetupID] = @PalletSetupID, " & _
                  "[PalletSetupBins] = @PalletSetupBins " & _
               "WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"

            ' See connection string in mdlDeclaration
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add parameters to command with values
                    scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                    scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                    ' SqlClient binds parameters by name, so these Add calls need not follow the
                    ' order of the placeholders in the SQL text.
                    scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = intPalletSetupID
                    If intPalletSetupBins Is Nothing Then
                        scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = intPalletSetupBins
                    End If

                    ' The count of updated rows is discarded, so a caller cannot tell a missing
                    ' key pair from a successful update.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update driven by a row object. The key pair and the new ID and bin count are all read from
    ''' drRow by column name, on a connection opened and disposed inside the method.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As clsDrtblPalletSetup)
        Try
            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  "[PalletSetupID] = @PalletSetupID, " & _
                  "[PalletSetupBins] = @PalletSetupBins " & _
               "WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"

            ' See connection string in mdlDeclaration
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add parameters to command with values
                    scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = drRow("PalletSetupSpecies")
                    scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = drRow("PalletSetupDestination")
                    scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = drRow("PalletSetupID")
                    ' Sent as read from the row; for NULL to be stored, an empty bin count must
                    ' already be DBNull there.
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = drRow("PalletSetupBins")

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim sqlList As New List(Of String)
        Try
            ' Builds one SET clause per parameter before any connection is opened. Example: names
            ' @PalletSetupID and @PalletSetupBins give "[PalletSetupID] = @PalletSetupID" and
            ' "[PalletSetupBins] = @PalletSetupBins", which are later joined with ", ".
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is raised inside the Try, so the generic Catch below rewraps
                    ' it with the Update prefix. The caller sees an ApplicationException whose
                    ' InnerException carries this message.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    sqlList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' The leading space in " WHERE " is needed because the joined list ends without one.
            ' With no parameters the SET list is empty, the text is not valid SQL, and the
            ' server's error surfaces as the wrapped ApplicationException.
            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  String.Join(", ", sqlList.ToArray) & _
               " WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"
            ' See connection string in mdlDeclaration
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add parameters to command with values
                    scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                    scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                    ' The key parameters are added above, not taken from aspParams, so the
                    ' caller's parameters describe only the SET columns. The caller's SqlParameter
                    ' objects join this command's collection as they are, and AddRange rejects any
                    ' parameter already held by another collection.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Typed update on the caller's open connection, which is left open afterwards. Key-pair
    ''' matching and NULL handling for the bin count are the same as in the self-connecting typed
    ''' Update.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletSetupID As Integer, _
                             ByVal intPalletSetupSpecies As Integer, _
                             ByVal intPalletSetupDestination As Integer, _
                             ByVal intPalletSetupBins As Integer?)
        Try
            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  "[PalletSetupID] = @PalletSetupID, " & _
                  "[PalletSetupBins] = @PalletSetupBins " & _
               "WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = intPalletSetupID
                If intPalletSetupBins Is Nothing Then
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = intPalletSetupBins
                End If

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row-based update on the caller's open connection. Values are read from drRow by column name
    ''' and sent unchanged, and the connection stays open afterwards.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal drRow As clsDrtblPalletSetup)
        Try
            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  "[PalletSetupID] = @PalletSetupID, " & _
                  "[PalletSetupBins] = @PalletSetupBins " & _
               "WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = drRow("PalletSetupSpecies")
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = drRow("PalletSetupDestination")
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = drRow("PalletSetupID")
                scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = drRow("PalletSetupBins")

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update on the caller's open connection. The SET list is built from the parameter
    ''' names exactly as in the self-connecting ParamArray overload, and a name without a leading
    ''' '@' fails before the command is created.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim sqlList As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    sqlList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  String.Join(", ", sqlList.ToArray) & _
               " WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Typed update inside the caller's transaction on scConnection. Commit and rollback are left
    ''' to the caller, and a failure only rethrows the wrapped exception.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPalletSetupID As Integer, _
                             ByVal intPalletSetupSpecies As Integer, _
                             ByVal intPalletSetupDestination As Integer, _
                             ByVal intPalletSetupBins As Integer?)
        Try
            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  "[PalletSetupID] = @PalletSetupID, " & _
                  "[PalletSetupBins] = @PalletSetupBins " & _
               "WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"

            ' Attaching stTransaction makes this update part of the caller's unit of work. Without
            ' it, SqlClient refuses to run the command while the connection's transaction is
            ' pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = intPalletSetupID
                If intPalletSetupBins Is Nothing Then
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = intPalletSetupBins
                End If

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row-based update inside the caller's transaction. Values are sent as read, so the row must
    ''' hold DBNull, not Nothing, for an empty bin count.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblPalletSetup)
        Try
            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  "[PalletSetupID] = @PalletSetupID, " & _
                  "[PalletSetupBins] = @PalletSetupBins " & _
               "WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = drRow("PalletSetupSpecies")
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = drRow("PalletSetupDestination")
                scCommand.Parameters.Add("@PalletSetupID", SqlDbType.Int).Value = drRow("PalletSetupID")
                scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = drRow("PalletSetupBins")

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction. The SET list comes from aspParams as in the
    ''' other ParamArray overloads, and a name without a leading '@' fails before any command is
    ''' created.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim sqlList As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    sqlList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String = "UPDATE [tblPalletSetup] SET " & _
                  String.Join(", ", sqlList.ToArray) & _
               " WHERE " & _
                  "[PalletSetupSpecies] = @PalletSetupSpecies AND " & _
                  "[PalletSetupDestination] = @PalletSetupDestination"
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters to command with values
                scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                scCommand.Parameters.AddRange(aspParams)

                ' Rows matching the key pair change only within stTransaction. They become
                ' permanent when the caller commits, and a rollback by the caller undoes them
                ' together with the rest of the transaction.
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' -- When using Response.Redirect() or Server.Transfer() this exception is created.
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Update: Error updating record in table """ & "tblPalletSetup" & """: " & ex.Message, ex)
        End Try
    End Sub

End Class
