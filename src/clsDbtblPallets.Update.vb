' Writes changes to one tblPallets record, chosen by PalletID, through six Update overloads that
' differ in where the values come from and who owns the connection. Values arrive in one of three
' ways: as one argument per column (a Nothing argument becomes SQL NULL), as a clsDrtblPallets row
' read by column name, or as caller-built SqlParameters from which the SET list is generated. The
' first three overloads open and close their own connection from g_strConnectionString. The other
' three run on a connection the caller must already have opened, and the last of them also enlists
' the command in the caller's transaction. Every overload lets ThreadAbortException through
' unchanged and wraps any other failure in an ApplicationException that keeps the original as
' InnerException.
Partial Friend NotInheritable Class clsDbtblPallets

#Region "Update Methods"

    ''' <summary>
    ''' Updates a record in the tblPallets table.
    ''' </summary>
    Friend Shared Sub Update(ByVal intPalletID As System.Int32, ByVal intPalletDestinationID As System.Nullable(Of System.Int32), ByVal intPalletFishSpeciesID As System.Nullable(Of System.Int32), ByVal strPalletFishSpecies As System.String, ByVal intPalletProductID As System.Nullable(Of System.Int32), ByVal sngPalletMinWeight As System.Nullable(Of System.Single), ByVal sngPalletMaxWeight As System.Nullable(Of System.Single), ByVal dtPalletDate As System.Nullable(Of System.DateTime), ByVal dtPalletTime As System.Nullable(Of System.DateTime), ByVal blnPalletFinished As System.Nullable(Of System.Boolean), ByVal intPalletStatus As System.Nullable(Of System.Int32), ByVal blnPalletSelect As System.Nullable(Of System.Boolean))
        ' The Try also covers creating and opening the connection, so a bad connection string or
        ' an unreachable server reaches the caller as the same wrapped ApplicationException as a
        ' failed UPDATE.
        Try
            ' All eleven non-key columns are written on every call, so this is a full overwrite:
            ' passing Nothing for a field clears that column to NULL rather than leaving its
            ' stored value alone; the ParamArray overload changes only chosen columns. If no row
            ' has the given PalletID, ExecuteNonQuery affects zero rows, and since its returned
            ' count is discarded, no error is raised.
            Dim strSQL As System.String = "UPDATE [tblPallets] SET [PalletDestinationID] = @PalletDestinationID, [PalletFishSpeciesID] = @PalletFishSpeciesID, [PalletFishSpecies] = @PalletFishSpecies, [PalletProductID] = @PalletProductID, [PalletMinWeight] = @PalletMinWeight, [PalletMaxWeight] = @PalletMaxWeight, [PalletDate] = @PalletDate, [PalletTime] = @PalletTime, [PalletFinished] = @PalletFinished, [PalletStatus] = @PalletStatus, [PalletSelect] = @PalletSelect WHERE [PalletID] = @PalletID"
            ' A fresh connection is made per call, and the Using block disposes it even when Open
            ' or the query throws, so a failure does not leave this connection open.
            Using scConnection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                ' The connection has to be open before ExecuteNonQuery, which throws
                ' InvalidOperationException on a closed connection.
                scConnection.Open()
                Using objCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' Set parameters
                    objCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                    ' An empty nullable argument maps to DBNull.Value because SqlClient treats a
                    ' parameter whose Value is Nothing as not supplied and the statement then
                    ' fails; DBNull.Value is what sends SQL NULL. For example,
                    ' intPalletDestinationID = Nothing stores NULL in PalletDestinationID, while 7
                    ' stores 7.
                    If intPalletDestinationID Is Nothing Then
                        objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' This branch runs only when a value is present, so CType reads the Int32
                        ' out of the Nullable without throwing.
                        objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = CType(intPalletDestinationID, System.Int32)
                    End If
                    If intPalletFishSpeciesID Is Nothing Then
                        objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = CType(intPalletFishSpeciesID, System.Int32)
                    End If
                    ' Strings are tested only against Nothing: an empty string is not Nothing, so
                    ' it is stored as a zero-length value, not as NULL.
                    If strPalletFishSpecies Is Nothing Then
                        ' No size is given for NVarChar, so SqlClient takes the parameter size
                        ' from the length of the value assigned.
                        objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = strPalletFishSpecies
                    End If
                    If intPalletProductID Is Nothing Then
                        objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = CType(intPalletProductID, System.Int32)
                    End If
                    ' The weights go out as SqlDbType.Real, the 4-byte SQL type that matches
                    ' System.Single. Minimum and maximum are not compared with each other, so a
                    ' minimum above the maximum is written as given.
                    If sngPalletMinWeight Is Nothing Then
                        objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = CType(sngPalletMinWeight, System.Single)
                    End If
                    If sngPalletMaxWeight Is Nothing Then
                        objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = CType(sngPalletMaxWeight, System.Single)
                    End If
                    ' PalletDate and PalletTime are separate columns, yet each takes a full
                    ' DateTime sent as DateTime2; the whole value, date and time parts alike, is
                    ' sent for both, and neither part is stripped here.
                    If dtPalletDate Is Nothing Then
                        objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        ' DateTime2 covers the whole System.DateTime range, so even
                        ' DateTime.MinValue is accepted as a parameter; what the column can store
                        ' is decided by its own type on the server.
                        objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = CType(dtPalletDate, System.DateTime)
                    End If
                    If dtPalletTime Is Nothing Then
                        objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = CType(dtPalletTime, System.DateTime)
                    End If
                    ' Bit parameters send True as 1 and False as 0; Nothing in either Boolean
                    ' argument stores NULL, a third state distinct from False.
                    If blnPalletFinished Is Nothing Then
                        objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = CType(blnPalletFinished, System.Boolean)
                    End If
                    ' intPalletStatus is sent as a plain integer with no range or allowed-value
                    ' check here, so any Int32 reaches the column.
                    If intPalletStatus Is Nothing Then
                        objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = CType(intPalletStatus, System.Int32)
                    End If
                    If blnPalletSelect Is Nothing Then
                        objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = CType(blnPalletSelect, System.Boolean)
                    End If
                    ' Execute query
                    objCommand.ExecuteNonQuery()
                End Using
                ' The connection is closed once the command is done; leaving the Using block then
                ' disposes it, and that disposal also runs when an exception skips this line.
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This clause comes before the general handler so that a thread abort keeps its own
            ' type instead of being wrapped in ApplicationException, and the bare Throw keeps its
            ' stack trace. The order of the two Catch clauses matters, because the
            ' System.Exception clause would match it too.
            Throw
        Catch ex As System.Exception
            ' Example: a SqlException with message "X" reaches the caller as an
            ' ApplicationException reading clsDbtblPallets.Update: Error updating record in table
            ' "tblPallets": X, with the SqlException kept in InnerException for its error number
            ' and details.
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the tblPallets table.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As clsDbtblPallets.clsDrtblPallets)
        ' This is the same full overwrite of all eleven columns as the first overload, but every
        ' value, including the key, is taken from drRow.
        Try
            Dim strSQL As System.String = "UPDATE [tblPallets] SET [PalletDestinationID] = @PalletDestinationID, [PalletFishSpeciesID] = @PalletFishSpeciesID, [PalletFishSpecies] = @PalletFishSpecies, [PalletProductID] = @PalletProductID, [PalletMinWeight] = @PalletMinWeight, [PalletMaxWeight] = @PalletMaxWeight, [PalletDate] = @PalletDate, [PalletTime] = @PalletTime, [PalletFinished] = @PalletFinished, [PalletStatus] = @PalletStatus, [PalletSelect] = @PalletSelect WHERE [PalletID] = @PalletID"
            ' Like the first overload, this one owns its connection: it opens the connection here,
            ' and the connection is closed and disposed before the method returns.
            Using scConnection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using objCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' Set parameters
                    objCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = drRow("PalletID")
                    ' The SqlDbType set on each parameter fixes how the server receives the value,
                    ' whatever .NET type the row holds, and SqlClient converts it at execution; a
                    ' value that cannot convert fails there and is wrapped below.
                    objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = drRow("PalletDestinationID")
                    objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = drRow("PalletFishSpeciesID")
                    objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = drRow("PalletFishSpecies")
                    objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = drRow("PalletProductID")
                    objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = drRow("PalletMinWeight")
                    objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = drRow("PalletMaxWeight")
                    objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = drRow("PalletDate")
                    objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = drRow("PalletTime")
                    objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = drRow("PalletFinished")
                    objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                    objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = drRow("PalletSelect")
                    ' Execute query
                    objCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the tblPallets table.
    ''' </summary>
    Friend Shared Sub Update(ByVal intPalletID As System.Int32, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' The statement is built from the supplied parameters, so only the columns they name are
        ' changed and every other column keeps its stored value.
        Dim strSQL As System.String
        ' astrParams collects one "[Column] = @Column" fragment per parameter, in the order the
        ' parameters were passed.
        Dim astrParams As New List(Of String)
        Try
            ' At least one parameter is needed: with none, the SET list is empty, the server
            ' rejects the statement, and the error comes back as the wrapped ApplicationException.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                ' This check throws inside the Try, so the general Catch wraps it again: a
                ' parameter named PalletStatus ends up as clsDbtblPallets.Update: Error updating
                ' record in table "tblPallets": Parameter name missing leading '@'. Parameter:
                ' PalletStatus. It runs before any connection is opened.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with its leading '@' removed, so each name
                ' must spell a real tblPallets column. TrimStart strips every leading '@', so @@X
                ' would give column [X] while the placeholder stays @@X.
                astrParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' Worked example: parameters @PalletStatus and @PalletFinished produce UPDATE
            ' [tblPallets] SET [PalletStatus] = @PalletStatus, [PalletFinished] = @PalletFinished
            ' WHERE [PalletID] = @PalletID.
            strSQL = "UPDATE [tblPallets] SET " & String.Join(", ", astrParams.ToArray()) & " WHERE [PalletID] = @PalletID"
            Using scConnection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using objCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' Set parameters
                    objCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                    ' The caller's own SqlParameter objects are added, so their SqlDbType, size
                    ' and Value are used exactly as the caller set them, and a NULL must be given
                    ' as DBNull.Value. A SqlParameter that already belongs to another
                    ' SqlParameterCollection cannot be added, so each call needs parameter objects
                    ' that no other command holds.
                    objCommand.Parameters.AddRange(aspParams)
                    ' Execute query
                    objCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the tblPallets table. A connection to the database must already
    ''' be open.
    ''' </summary>
    ''' <param name="scConnection">An open database connection.</param>
    Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal intPalletID As System.Int32, ByVal intPalletDestinationID As System.Nullable(Of System.Int32), ByVal intPalletFishSpeciesID As System.Nullable(Of System.Int32), ByVal strPalletFishSpecies As System.String, ByVal intPalletProductID As System.Nullable(Of System.Int32), ByVal sngPalletMinWeight As System.Nullable(Of System.Single), ByVal sngPalletMaxWeight As System.Nullable(Of System.Single), ByVal dtPalletDate As System.Nullable(Of System.DateTime), ByVal dtPalletTime As System.Nullable(Of System.DateTime), ByVal blnPalletFinished As System.Nullable(Of System.Boolean), ByVal intPalletStatus As System.Nullable(Of System.Int32), ByVal blnPalletSelect As System.Nullable(Of System.Boolean))
        ' Nothing here opens or closes scConnection: the caller owns it, must open it first, and
        ' finds it still open after the method returns, since only the command is disposed. On a
        ' closed connection ExecuteNonQuery throws InvalidOperationException, which is wrapped
        ' like any other failure.
        Try
            Dim strSQL As System.String = "UPDATE [tblPallets] SET [PalletDestinationID] = @PalletDestinationID, [PalletFishSpeciesID] = @PalletFishSpeciesID, [PalletFishSpecies] = @PalletFishSpecies, [PalletProductID] = @PalletProductID, [PalletMinWeight] = @PalletMinWeight, [PalletMaxWeight] = @PalletMaxWeight, [PalletDate] = @PalletDate, [PalletTime] = @PalletTime, [PalletFinished] = @PalletFinished, [PalletStatus] = @PalletStatus, [PalletSelect] = @PalletSelect WHERE [PalletID] = @PalletID"
            ' No transaction is attached, so if the caller has begun a local transaction on
            ' scConnection, SqlClient refuses to run the command; the overload that takes a
            ' SqlTransaction is the one to use then.
            Using objCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' Set parameters
                objCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                ' Empty nullable arguments become DBNull.Value column by column, exactly as in the
                ' first overload, so this is again a full overwrite of every non-key column.
                If intPalletDestinationID Is Nothing Then
                    objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = CType(intPalletDestinationID, System.Int32)
                End If
                If intPalletFishSpeciesID Is Nothing Then
                    objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = CType(intPalletFishSpeciesID, System.Int32)
                End If
                ' As before, only Nothing becomes NULL; a zero-length string is stored as given.
                If strPalletFishSpecies Is Nothing Then
                    objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = strPalletFishSpecies
                End If
                If intPalletProductID Is Nothing Then
                    objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = CType(intPalletProductID, System.Int32)
                End If
                If sngPalletMinWeight Is Nothing Then
                    objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = CType(sngPalletMinWeight, System.Single)
                End If
                If sngPalletMaxWeight Is Nothing Then
                    objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = CType(sngPalletMaxWeight, System.Single)
                End If
                If dtPalletDate Is Nothing Then
                    objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = CType(dtPalletDate, System.DateTime)
                End If
                If dtPalletTime Is Nothing Then
                    objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = CType(dtPalletTime, System.DateTime)
                End If
                ' Nothing in a Boolean argument stores NULL here as well, not False.
                If blnPalletFinished Is Nothing Then
                    objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = CType(blnPalletFinished, System.Boolean)
                End If
                If intPalletStatus Is Nothing Then
                    objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = CType(intPalletStatus, System.Int32)
                End If
                If blnPalletSelect Is Nothing Then
                    objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = CType(blnPalletSelect, System.Boolean)
                End If
                ' Execute query
                objCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the tblPallets table. A connection to the database must already
    ''' be open.
    ''' </summary>
    ''' <param name="scConnection">An open database connection.</param>
    Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal drRow As clsDbtblPallets.clsDrtblPallets)
        ' The values come from drRow as in the row overload above, while the connection belongs to
        ' the caller as in the overload just before.
        Try
            Dim strSQL As System.String = "UPDATE [tblPallets] SET [PalletDestinationID] = @PalletDestinationID, [PalletFishSpeciesID] = @PalletFishSpeciesID, [PalletFishSpecies] = @PalletFishSpecies, [PalletProductID] = @PalletProductID, [PalletMinWeight] = @PalletMinWeight, [PalletMaxWeight] = @PalletMaxWeight, [PalletDate] = @PalletDate, [PalletTime] = @PalletTime, [PalletFinished] = @PalletFinished, [PalletStatus] = @PalletStatus, [PalletSelect] = @PalletSelect WHERE [PalletID] = @PalletID"
            ' The command runs on the caller's connection without a transaction, so scConnection
            ' must be open and must have no pending local transaction.
            Using objCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' Set parameters
                objCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = drRow("PalletID")
                ' Whatever drRow returns for each column is sent unchanged, so the row must
                ' already hold DBNull.Value wherever NULL is meant.
                objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = drRow("PalletDestinationID")
                objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = drRow("PalletFishSpeciesID")
                objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = drRow("PalletFishSpecies")
                objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = drRow("PalletProductID")
                objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = drRow("PalletMinWeight")
                objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = drRow("PalletMaxWeight")
                objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = drRow("PalletDate")
                objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = drRow("PalletTime")
                objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = drRow("PalletFinished")
                objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = drRow("PalletSelect")
                ' Execute query
                objCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the tblPallets table. A connection to the database must already
    ''' be open.
    ''' </summary>
    ''' <param name="scConnection">An open database connection.</param>
    Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal intPalletID As System.Int32, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' This builds the SET list the same way as the ParamArray overload above, but runs on the
        ' caller's open connection; the '@' check and fragment building finish before scConnection
        ' is used, so a bad name fails without reaching the database.
        Dim strSQL As System.String
        Dim astrParams As New List(Of String)
        Try
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                astrParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' Example: a single parameter @PalletSelect gives UPDATE [tblPallets] SET
            ' [PalletSelect] = @PalletSelect WHERE [PalletID] = @PalletID.
            strSQL = "UPDATE [tblPallets] SET " & String.Join(", ", astrParams.ToArray()) & " WHERE [PalletID] = @PalletID"
            Using objCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' Set parameters
                objCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                ' The caller's parameter objects go into this command's collection, so the same
                ' ownership rule applies: none of them may already belong to another command.
                objCommand.Parameters.AddRange(aspParams)
                ' Execute query
                objCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the tblPallets table.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal intPalletID As System.Int32, ByVal intPalletDestinationID As System.Nullable(Of System.Int32), ByVal intPalletFishSpeciesID As System.Nullable(Of System.Int32), ByVal strPalletFishSpecies As System.String, ByVal intPalletProductID As System.Nullable(Of System.Int32), ByVal sngPalletMinWeight As System.Nullable(Of System.Single), ByVal sngPalletMaxWeight As System.Nullable(Of System.Single), ByVal dtPalletDate As System.Nullable(Of System.DateTime), ByVal dtPalletTime As System.Nullable(Of System.DateTime), ByVal blnPalletFinished As System.Nullable(Of System.Boolean), ByVal intPalletStatus As System.Nullable(Of System.Int32), ByVal blnPalletSelect As System.Nullable(Of System.Boolean))
        ' The change takes effect only when the caller commits stTransaction and is undone by its
        ' rollback; this method does neither. stTransaction must have been started on
        ' scConnection, and scConnection must be open.
        Try
            Dim strSQL As System.String = "UPDATE [tblPallets] SET [PalletDestinationID] = @PalletDestinationID, [PalletFishSpeciesID] = @PalletFishSpeciesID, [PalletFishSpecies] = @PalletFishSpecies, [PalletProductID] = @PalletProductID, [PalletMinWeight] = @PalletMinWeight, [PalletMaxWeight] = @PalletMaxWeight, [PalletDate] = @PalletDate, [PalletTime] = @PalletTime, [PalletFinished] = @PalletFinished, [PalletStatus] = @PalletStatus, [PalletSelect] = @PalletSelect WHERE [PalletID] = @PalletID"
            ' Passing stTransaction to the constructor sets the command's Transaction, which
            ' SqlClient requires while a local transaction is pending on the connection; a
            ' transaction that is already completed or that belongs to another connection makes
            ' execution throw InvalidOperationException.
            Using objCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Set parameters
                objCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID
                ' Empty nullable arguments map to DBNull.Value here too, so inside the transaction
                ' this is still a full overwrite of all eleven columns.
                If intPalletDestinationID Is Nothing Then
                    objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = CType(intPalletDestinationID, System.Int32)
                End If
                If intPalletFishSpeciesID Is Nothing Then
                    objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = CType(intPalletFishSpeciesID, System.Int32)
                End If
                If strPalletFishSpecies Is Nothing Then
                    objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = strPalletFishSpecies
                End If
                If intPalletProductID Is Nothing Then
                    objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = CType(intPalletProductID, System.Int32)
                End If
                If sngPalletMinWeight Is Nothing Then
                    objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = CType(sngPalletMinWeight, System.Single)
                End If
                If sngPalletMaxWeight Is Nothing Then
                    objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = CType(sngPalletMaxWeight, System.Single)
                End If
                If dtPalletDate Is Nothing Then
                    objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = CType(dtPalletDate, System.DateTime)
                End If
                If dtPalletTime Is Nothing Then
                    objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = CType(dtPalletTime, System.DateTime)
                End If
                If blnPalletFinished Is Nothing Then
                    objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = CType(blnPalletFinished, System.Boolean)
                End If
                If intPalletStatus Is Nothing Then
                    objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = CType(intPalletStatus, System.Int32)
                End If
                If blnPalletSelect Is Nothing Then
                    objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = CType(blnPalletSelect, System.Boolean)
                End If
                ' Execute query
                objCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, and nothing is rolled back here; ending the
            ' transaction is left to the caller.
            Throw
        Catch ex As System.Exception
            ' The failure is wrapped while stTransaction is left untouched, so the caller decides
            ' whether to roll back after catching the ApplicationException.
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

End Class
