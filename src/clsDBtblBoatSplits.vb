' Writes rows of tblBoatSplits to SQL Server through parameterised INSERT and UPDATE statements,
' each method running a single statement with ExecuteNonQuery. Each operation comes in three
' connection forms: one opens and closes its own connection from
' mdlDeclaration.g_strConnectionString, one runs on a caller's already-open connection, and one
' also enlists the command in the caller's SqlTransaction so that several writes commit or roll
' back together. Values arrive as typed arguments, or as fields read by column name from a
' clsDrtblBoatSplits row. For updates they can also arrive as a caller-built list of SqlParameter
' objects, whose names decide which columns the SET clause writes. Updates always locate the row
' by fldBoatSplitID, and failures other than thread abort are rethrown as ApplicationException
' carrying the method name and the inner exception.
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBoatSplits

    ''' <summary>
    ''' Inserts one row from typed arguments on a private connection, so the write commits on its
    ''' own and cannot join a caller's transaction. The VB types map onto the declared SQL types:
    ''' Guid to uniqueidentifier, Long to bigint, Single to real (both 4-byte floats, so the weight
    ''' is sent without conversion loss), and Integer to int.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidfldBoatSplitID As System.Guid, ByVal lngfldBoatID As Long, ByVal lngfldGraderBin As Long, ByVal sngfldWeight As Single, ByVal intfldCount As Integer)
        Try
            Const strINSERTQuery As String = "INSERT INTO [tblBoatSplits] ([fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]) VALUES (@fldBoatSplitID, @fldBoatID, @fldGraderBin, @fldWeight, @fldCount)"

            ' The connection is created, opened and owned by this call; if the server cannot be
            ' reached, Open fails before any command exists, and that failure is wrapped like any
            ' other.
            Using sqlConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strINSERTQuery, sqlConnection)
                    sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                    sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = lngfldBoatID
                    sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = lngfldGraderBin
                    sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = sngfldWeight
                    sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = intfldCount
                    ' The row count returned by ExecuteNonQuery is not inspected, so success means
                    ' only that the statement ran without a server error.
                    sqlCommand.ExecuteNonQuery()
                End Using

                ' Close runs only on the success path; when an exception escapes, disposal at End
                ' Using closes the connection instead, so it is released either way.
                sqlConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught first and rethrown unchanged, so an aborting thread
            ' is not disguised as the ApplicationException built below.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so SqlException details such as
            ' the error number stay reachable; the message prefix names the class and method for
            ' logs.
            Throw New ApplicationException("clsDbtblBoatSplits.Insert: Error inserting record to table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same INSERT as the typed overload, but each value is read from the row object by column name
    ''' and assigned to the parameter as an Object. The declared SqlDbType decides how the value is
    ''' sent, so a value that cannot convert to that type fails at ExecuteNonQuery and is wrapped
    ''' below.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal drRow As clsDrtblBoatSplits)
        Try
            Const strINSERTQuery As String = "INSERT INTO [tblBoatSplits] ([fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]) VALUES (@fldBoatSplitID, @fldBoatID, @fldGraderBin, @fldWeight, @fldCount)"

            Using sqlConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strINSERTQuery, sqlConnection)
                    ' Whatever the row returns for a column is passed on unchanged, so a
                    ' DBNull.Value sends NULL to the server instead of raising an error here.
                    sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = drRow("fldBoatSplitID")
                    sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = drRow("fldBoatID")
                    sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = drRow("fldGraderBin")
                    sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = drRow("fldWeight")
                    sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = drRow("fldCount")
                    sqlCommand.ExecuteNonQuery()
                End Using

                sqlConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Insert: Error inserting record to table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a connection the caller supplies, which must already be open; this method neither
    ''' opens nor closes it. A caller can therefore issue many writes over one connection and must
    ''' dispose it afterwards. Under ADO.NET rules this overload fails if the connection has a
    ''' pending local transaction, because its command is not given that transaction; use the
    ''' SqlTransaction overload in that case.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidfldBoatSplitID As System.Guid, ByVal lngfldBoatID As Long, ByVal lngfldGraderBin As Long, ByVal sngfldWeight As Single, ByVal intfldCount As Integer)
        Try
            Const strINSERTQuery As String = "INSERT INTO [tblBoatSplits] ([fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]) VALUES (@fldBoatSplitID, @fldBoatID, @fldGraderBin, @fldWeight, @fldCount)"

            ' Only the command is disposed here; the caller's connection stays open after the
            ' call, whether it succeeds or fails.
            Using sqlCommand As New SqlCommand(strINSERTQuery, scConnection)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = lngfldBoatID
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = lngfldGraderBin
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = sngfldWeight
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = intfldCount
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Insert: Error inserting record to table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row-object form of the caller-connection insert; the same open-connection requirement
    ''' applies, and no transaction is attached.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblBoatSplits)
        Try
            Const strINSERTQuery As String = "INSERT INTO [tblBoatSplits] ([fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]) VALUES (@fldBoatSplitID, @fldBoatID, @fldGraderBin, @fldWeight, @fldCount)"

            Using sqlCommand As New SqlCommand(strINSERTQuery, scConnection)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = drRow("fldBoatSplitID")
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = drRow("fldBoatID")
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = drRow("fldGraderBin")
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = drRow("fldWeight")
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = drRow("fldCount")
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Insert: Error inserting record to table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional insert: the command is enlisted in stTransaction, so the row becomes permanent
    ''' only when the caller commits, and a rollback removes it. The transaction must have been
    ''' started on scConnection, because ADO.NET rejects a command whose transaction belongs to
    ''' another connection.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidfldBoatSplitID As System.Guid, ByVal lngfldBoatID As Long, ByVal lngfldGraderBin As Long, ByVal sngfldWeight As Single, ByVal intfldCount As Integer)
        Try
            Const strINSERTQuery As String = "INSERT INTO [tblBoatSplits] ([fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]) VALUES (@fldBoatSplitID, @fldBoatID, @fldGraderBin, @fldWeight, @fldCount)"

            ' Passing the transaction to the constructor sets SqlCommand.Transaction before
            ' execution, which SqlClient requires whenever the connection has an open local
            ' transaction.
            Using sqlCommand As New SqlCommand(strINSERTQuery, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = lngfldBoatID
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = lngfldGraderBin
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = sngfldWeight
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = intfldCount
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The transaction is neither committed nor rolled back here, even on failure; the
            ' caller owns stTransaction and must decide its outcome after catching this exception.
            Throw New ApplicationException("clsDbtblBoatSplits.Insert: Error inserting record to table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row-object form of the transactional insert: values come from drRow by column name, and the
    ''' write commits or rolls back with the caller's transaction.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblBoatSplits)
        Try
            Const strINSERTQuery As String = "INSERT INTO [tblBoatSplits] ([fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]) VALUES (@fldBoatSplitID, @fldBoatID, @fldGraderBin, @fldWeight, @fldCount)"

            Using sqlCommand As New SqlCommand(strINSERTQuery, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = drRow("fldBoatSplitID")
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = drRow("fldBoatID")
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = drRow("fldGraderBin")
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = drRow("fldWeight")
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = drRow("fldCount")
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Insert: Error inserting record to table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites all four non-key columns of the row whose fldBoatSplitID equals the first
    ''' argument, on a private connection. If no row has that ID, the statement affects zero rows
    ''' and the call still returns normally, because the count is ignored; a missing row is
    ''' therefore not reported.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidfldBoatSplitID As System.Guid, ByVal lngfldBoatID As Long, ByVal lngfldGraderBin As Long, ByVal sngfldWeight As Single, ByVal intfldCount As Integer)
        Try
            Const strUPDATEQuery As String = "UPDATE [tblBoatSplits] SET [fldBoatID] = @fldBoatID, [fldGraderBin] = @fldGraderBin, [fldWeight] = @fldWeight, [fldCount] = @fldCount WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strUPDATEQuery, sqlConnection)
                    sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                    sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = lngfldBoatID
                    sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = lngfldGraderBin
                    sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = sngfldWeight
                    sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = intfldCount
                    sqlCommand.ExecuteNonQuery()
                End Using

                sqlConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full update from a row object. The key used in WHERE is also read from drRow, so the row's
    ''' fldBoatSplitID decides which record changes, and this method cannot change the key itself.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As clsDrtblBoatSplits)
        Try
            Const strUPDATEQuery As String = "UPDATE [tblBoatSplits] SET [fldBoatID] = @fldBoatID, [fldGraderBin] = @fldGraderBin, [fldWeight] = @fldWeight, [fldCount] = @fldCount WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strUPDATEQuery, sqlConnection)
                    ' The key parameter is bound only in the WHERE clause and does not appear in
                    ' the SET list.
                    sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = drRow("fldBoatSplitID")
                    sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = drRow("fldBoatID")
                    sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = drRow("fldGraderBin")
                    sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = drRow("fldWeight")
                    sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = drRow("fldCount")
                    sqlCommand.ExecuteNonQuery()
                End Using

                sqlConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(ByVal guidfldBoatSplitID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim strUPDATEQuery As String
        Dim strUpdateColumnPieces As New List(Of String)

        Try
            ' Every name is checked and the SET list is built before the connection opens, so a
            ' badly named parameter fails without a database round trip. The ApplicationException
            ' thrown here is caught by the outer handler and wrapped again, giving
            ' "clsDbtblBoatSplits.Update: Error updating record ...: Parameter name missing
            ' leading '@'. ...".
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' TrimStart removes every leading '@', and the bracketed remainder is used as the
                ' column name. A name that is not a column of tblBoatSplits is caught only by the
                ' server at execution time. For example, @fldWeight and @fldCount give
                ' "[fldWeight] = @fldWeight" and "[fldCount] = @fldCount".
                strUpdateColumnPieces.Add("[" + spParam.ParameterName.TrimStart("@"c) + "] = " + spParam.ParameterName)
            Next

            ' Pieces are joined with ", " in array order. If aspParams is empty, nothing follows
            ' SET, so the statement fails at ExecuteNonQuery and reaches the caller as the wrapped
            ' ApplicationException.
            strUPDATEQuery = "UPDATE [tblBoatSplits] SET " & String.Join(", ", strUpdateColumnPieces.ToArray) & " WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strUPDATEQuery, sqlConnection)
                    ' The key parameter is added here with its own type, so callers pass only the
                    ' columns they want to change.
                    sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                    ' AddRange attaches the caller's SqlParameter objects themselves to this
                    ' command. ADO.NET refuses a parameter that is already held by another
                    ' command's collection, so build fresh parameters for each call. Each
                    ' parameter's type and value are sent exactly as the caller set them.
                    sqlCommand.Parameters.AddRange(aspParams)

                    sqlCommand.ExecuteNonQuery()
                End Using

                sqlConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Caller-connection form of the full update: the connection must already be open, it is left
    ''' open afterwards, and no transaction is attached to the command.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidfldBoatSplitID As System.Guid, ByVal lngfldBoatID As Long, ByVal lngfldGraderBin As Long, ByVal sngfldWeight As Single, ByVal intfldCount As Integer)
        Try
            Const strUPDATEQuery As String = "UPDATE [tblBoatSplits] SET [fldBoatID] = @fldBoatID, [fldGraderBin] = @fldGraderBin, [fldWeight] = @fldWeight, [fldCount] = @fldCount WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlCommand As New SqlCommand(strUPDATEQuery, scConnection)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = lngfldBoatID
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = lngfldGraderBin
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = sngfldWeight
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = intfldCount
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Caller-connection form of the row-object update; as with the other caller-connection
    ''' overloads, a connection with a pending transaction needs the SqlTransaction overload
    ''' instead.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblBoatSplits)
        Try
            Const strUPDATEQuery As String = "UPDATE [tblBoatSplits] SET [fldBoatID] = @fldBoatID, [fldGraderBin] = @fldGraderBin, [fldWeight] = @fldWeight, [fldCount] = @fldCount WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlCommand As New SqlCommand(strUPDATEQuery, scConnection)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = drRow("fldBoatSplitID")
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = drRow("fldBoatID")
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = drRow("fldGraderBin")
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = drRow("fldWeight")
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = drRow("fldCount")
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Caller-connection form of the partial update; names are checked and the SET list is built
    ''' before scConnection is used, so a bad name leaves the connection untouched.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidfldBoatSplitID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim strUPDATEQuery As String
        Dim strUpdateColumnPieces As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                strUpdateColumnPieces.Add("[" + spParam.ParameterName.TrimStart("@"c) + "] = " + spParam.ParameterName)
            Next

            ' Only parameter names go into the statement text; the values travel separately as
            ' parameters.
            strUPDATEQuery = "UPDATE [tblBoatSplits] SET " & String.Join(", ", strUpdateColumnPieces.ToArray) & " WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlCommand As New SqlCommand(strUPDATEQuery, scConnection)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                sqlCommand.Parameters.AddRange(aspParams)

                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional full update: the overwrite of all four columns is undone if the caller rolls
    ''' back stTransaction. The exception below leaves the transaction as it is, so the caller
    ''' decides whether to commit or roll back after a failure.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidfldBoatSplitID As System.Guid, ByVal lngfldBoatID As Long, ByVal lngfldGraderBin As Long, ByVal sngfldWeight As Single, ByVal intfldCount As Integer)
        Try
            Const strUPDATEQuery As String = "UPDATE [tblBoatSplits] SET [fldBoatID] = @fldBoatID, [fldGraderBin] = @fldGraderBin, [fldWeight] = @fldWeight, [fldCount] = @fldCount WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlCommand As New SqlCommand(strUPDATEQuery, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = lngfldBoatID
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = lngfldGraderBin
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = sngfldWeight
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = intfldCount
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional row-object update; the key and all four values come from drRow, and the change
    ''' joins the caller's transaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblBoatSplits)
        Try
            Const strUPDATEQuery As String = "UPDATE [tblBoatSplits] SET [fldBoatID] = @fldBoatID, [fldGraderBin] = @fldGraderBin, [fldWeight] = @fldWeight, [fldCount] = @fldCount WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlCommand As New SqlCommand(strUPDATEQuery, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = drRow("fldBoatSplitID")
                sqlCommand.Parameters.Add("@fldBoatID", SqlDbType.BigInt).Value = drRow("fldBoatID")
                sqlCommand.Parameters.Add("@fldGraderBin", SqlDbType.BigInt).Value = drRow("fldGraderBin")
                sqlCommand.Parameters.Add("@fldWeight", SqlDbType.Real).Value = drRow("fldWeight")
                sqlCommand.Parameters.Add("@fldCount", SqlDbType.Int).Value = drRow("fldCount")
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional partial update that combines the name-driven SET list with enlistment in
    ''' stTransaction; names are still checked before anything is sent.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidfldBoatSplitID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim strUPDATEQuery As String
        Dim strUpdateColumnPieces As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                strUpdateColumnPieces.Add("[" + spParam.ParameterName.TrimStart("@"c) + "] = " + spParam.ParameterName)
            Next

            strUPDATEQuery = "UPDATE [tblBoatSplits] SET " & String.Join(", ", strUpdateColumnPieces.ToArray) & " WHERE [fldBoatSplitID] = @fldBoatSplitID"

            Using sqlCommand As New SqlCommand(strUPDATEQuery, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@fldBoatSplitID", SqlDbType.UniqueIdentifier).Value = guidfldBoatSplitID
                ' Order within the collection does not affect the statement, because SqlClient
                ' binds parameters by name; the key parameter comes first only because it is added
                ' first.
                sqlCommand.Parameters.AddRange(aspParams)

                sqlCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatSplits.Update: Error updating record in table ""tblBoatSplits"": " & ex.Message, ex)
        End Try
    End Sub

End Class
