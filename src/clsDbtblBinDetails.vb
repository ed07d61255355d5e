' Writes rows of the SQL Server table tblBinDetails with parameterised INSERT and UPDATE
' statements; updates find a row by matching BinDetailsID, BinDetailsBoatID and
' BinDetailsFishSpeciesID together. Each operation comes in several overloads. Some open their own
' connection from g_strConnectionString, some run on an open connection the caller supplies, and
' the Insert ones can also take the caller's transaction. Values come either as typed arguments,
' where a Nullable that is Nothing is sent as SQL NULL, or are read by column name from a
' clsDrtblBinDetails row. One Update overload builds its SET list at run time from the names of
' the SqlParameter objects it is given. Every method rethrows ThreadAbortException unchanged and
' wraps any other failure in an ApplicationException that names the method and the table.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBinDetails

    ''' <summary>
    ''' Inserts one row on a connection that it opens and disposes itself, so the insert cannot join
    ''' a caller's transaction. Every column, BinDetailsID included, comes from the caller: no key
    ''' value is generated or returned here.
    ''' </summary>
    Friend Shared Sub Insert( _
            ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer, _
            ByVal intBinDetailsBoatCount As Nullable(Of Integer), _
            ByVal sngBinDetailsBoatWeight As Nullable(Of Single), _
            ByVal dtBinDetailsDate As Nullable(Of DateTime))
       
        Try

            ' The parameters are matched by name, not by position, so the order of the
            ' Parameters.Add calls below does not need to follow the column list in this
            ' statement.
            Dim strInsertSQL As String  = "INSERT INTO [tblBinDetails] ([BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate]) VALUES (@BinDetailsID, @BinDetailsBoatID, @BinDetailsFishSpeciesID, @BinDetailsBoatCount, @BinDetailsBoatWeight, @BinDetailsDate)"
            
            ' Disposing the connection at the end of the Using block closes it even when Open or
            ' ExecuteNonQuery throws, so the error path leaves no connection open.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        
                scConnection.Open()
                
                Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
                    ' The three Integer key arguments cannot be Nothing, so they are bound
                    ' directly, with no DBNull check.
                    scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID

                    scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID

                    scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID

                    ' A Nullable that is Nothing is sent as DBNull.Value. SqlClient treats a
                    ' parameter whose Value is Nothing as not supplied, and the statement then
                    ' fails. A value that is present is boxed as its Integer.
                    If intBinDetailsBoatCount Is Nothing Then
                        scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = intBinDetailsBoatCount
                    End If

                    ' SqlDbType.Real is the 4-byte floating type that matches Single, so the
                    ' weight is sent at its own precision.
                    If sngBinDetailsBoatWeight Is Nothing Then
                        scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = sngBinDetailsBoatWeight
                    End If

                    ' DateTime2 covers the full DateTime range and keeps its fractional seconds,
                    ' which the older datetime type would round or reject.
                    If dtBinDetailsDate Is Nothing Then
                        scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = dtBinDetailsDate
                    End If

                    ' The affected-row count returned by ExecuteNonQuery is not used.
                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown with a bare Throw so it keeps its type and stack
            ' trace instead of being wrapped by the general handler below.
            Throw
        Catch ex as Exception 
            ' Any other failure, whether from Open, from parameter conversion or from the server,
            ' becomes an ApplicationException. Its message carries the method name, the table name
            ' and the original message, and the original exception stays available as
            ' InnerException, for example a SqlException with its error number.
            Throw New ApplicationException("clsDbtblBinDetails.Insert: Error inserting record to table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub

    ''' <summary>
    ''' Inserts the six values read from drRow by column name, on its own connection. Unlike Insert,
    ''' it does no mapping of Nothing to DBNull, so whatever the row's indexer returns for each
    ''' column goes to the parameter unchanged.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(drRow As clsDbtblBinDetails.clsDrtblBinDetails)
       
        Try

            Dim strInsertSQL As String  = "INSERT INTO [tblBinDetails] ([BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate]) VALUES (@BinDetailsID, @BinDetailsBoatID, @BinDetailsFishSpeciesID, @BinDetailsBoatCount, @BinDetailsBoatWeight, @BinDetailsDate)"
            
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        
                scConnection.Open()
                
                Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
                    ' Each value arrives as Object, and the declared SqlDbType governs its
                    ' conversion when the command executes. An incompatible value therefore fails
                    ' inside ExecuteNonQuery and reaches the caller wrapped.
                    scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")

                    scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")

                    scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")

                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")

                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")

                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")

                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Insert: Error inserting record to table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub    
    ''' <summary>
    ''' Performs the same insert as the first overload, but on a connection the caller owns, which
    ''' must already be open. This method neither opens nor closes it, so several calls can share
    ''' one connection. No transaction is attached to the command, so SqlClient refuses to run it
    ''' while that connection has a pending local transaction; use the overload that takes
    ''' stTransaction in that case.
    ''' </summary>
    Friend Shared Sub Insert( _
        ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer, _
            ByVal intBinDetailsBoatCount As Nullable(Of Integer), _
            ByVal sngBinDetailsBoatWeight As Nullable(Of Single), _
            ByVal dtBinDetailsDate As Nullable(Of DateTime))
       
        Try

            Dim strInsertSQL As String  = "INSERT INTO [tblBinDetails] ([BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate]) VALUES (@BinDetailsID, @BinDetailsBoatID, @BinDetailsFishSpeciesID, @BinDetailsBoatCount, @BinDetailsBoatWeight, @BinDetailsDate)"
            
            ' Only the command is disposed here, and the connection stays open for the caller.
            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
                scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID

                scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID

                scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID

                If intBinDetailsBoatCount Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = intBinDetailsBoatCount
                End If

                If sngBinDetailsBoatWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = sngBinDetailsBoatWeight
                End If

                If dtBinDetailsDate Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = dtBinDetailsDate
                End If

                ' A server error here leaves the caller's connection open and usable for further
                ' calls, after the wrapped exception is handled.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Insert: Error inserting record to table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub

    ''' <summary>
    ''' Inserts from a row on the caller's open connection: it reads the columns from drRow as
    ''' InsertManualKeys does and handles the connection as the overload above does.
    ''' </summary>
    Friend Shared Sub InsertManualKeys( _
        ByVal scConnection As SqlClient.SqlConnection, _
            drRow As clsDbtblBinDetails.clsDrtblBinDetails)
       
        Try

            Dim strInsertSQL As String  = "INSERT INTO [tblBinDetails] ([BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate]) VALUES (@BinDetailsID, @BinDetailsBoatID, @BinDetailsFishSpeciesID, @BinDetailsBoatCount, @BinDetailsBoatWeight, @BinDetailsDate)"
            
            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
                    scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")

                    scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")

                    scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")

                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")

                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")

                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Insert: Error inserting record to table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub    

     ''' <summary>
     ''' Runs the insert inside the caller's transaction, so the row is committed or rolled back
     ''' together with the rest of that transaction's work. stTransaction must belong to
     ''' scConnection, or SqlClient rejects the command when it executes.
     ''' </summary>
     Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal intBinDetailsID As Integer, _
            ByVal intBinDetailsBoatID As Integer, _
            ByVal intBinDetailsFishSpeciesID As Integer, _
            ByVal intBinDetailsBoatCount As Nullable(Of Integer), _
            ByVal sngBinDetailsBoatWeight As Nullable(Of Single), _
            ByVal dtBinDetailsDate As Nullable(Of DateTime))
       
        Try

            Dim strInsertSQL As String  = "INSERT INTO [tblBinDetails] ([BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate]) VALUES (@BinDetailsID, @BinDetailsBoatID, @BinDetailsFishSpeciesID, @BinDetailsBoatCount, @BinDetailsBoatWeight, @BinDetailsDate)"
            
            ' Passing stTransaction to the command constructor sets the command's Transaction
            ' property, which SqlClient requires while the connection has an active local
            ' transaction.
            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID

                scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID

                scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID

                If intBinDetailsBoatCount Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = intBinDetailsBoatCount
                End If

                If sngBinDetailsBoatWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = sngBinDetailsBoatWeight
                End If

                If dtBinDetailsDate Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = dtBinDetailsDate
                End If

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Insert: Error inserting record to table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub

    ''' <summary>
    ''' Inserts from a row inside the caller's transaction. This method never calls Commit or
    ''' Rollback, so ending the transaction, after success or after the wrapped exception, stays
    ''' with the caller.
    ''' </summary>
    Friend Shared Sub InsertManualKeys( _
        ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            drRow As clsDbtblBinDetails.clsDrtblBinDetails)
       
        Try

            Dim strInsertSQL As String  = "INSERT INTO [tblBinDetails] ([BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate]) VALUES (@BinDetailsID, @BinDetailsBoatID, @BinDetailsFishSpeciesID, @BinDetailsBoatCount, @BinDetailsBoatWeight, @BinDetailsDate)"
            
            Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)
                    scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")

                    scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")

                    scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")

                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")

                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")

                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Insert: Error inserting record to table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub    
    ''' <summary>
    ''' Rewrites the three non-key columns of the row whose BinDetailsID, BinDetailsBoatID and
    ''' BinDetailsFishSpeciesID all match. The key values are only matched and never written, so
    ''' this method cannot move a row to another key.
    ''' </summary>
    Friend Shared Sub Update(intBinDetailsID As Integer, intBinDetailsBoatID As Integer, intBinDetailsFishSpeciesID As Integer, intBinDetailsBoatCount As Nullable(Of Integer), sngBinDetailsBoatWeight As Nullable(Of Single), dtBinDetailsDate As Nullable(Of DateTime))
       
        Try

            ' Every non-key column is overwritten. Passing Nothing for a value therefore sets that
            ' column to NULL rather than keeping the stored value; to change only some columns,
            ' use the ParamArray overload.
            Dim strUpdateSQL As String =  "UPDATE [tblBinDetails] SET [BinDetailsBoatCount] = @BinDetailsBoatCount, [BinDetailsBoatWeight] = @BinDetailsBoatWeight, [BinDetailsDate] = @BinDetailsDate WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
            
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        
                scConnection.Open()
                
                Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
                    ' The key parameters feed only the WHERE clause, so together they decide which
                    ' row, if any, is changed.
                    scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID
                    scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID
                    scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID

                    If intBinDetailsBoatCount Is Nothing Then
                        scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = intBinDetailsBoatCount
                    End If

                    If sngBinDetailsBoatWeight Is Nothing Then
                        scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = sngBinDetailsBoatWeight
                    End If

                    If dtBinDetailsDate Is Nothing Then
                        scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = dtBinDetailsDate
                    End If

                    ' If no row matches the three key values, the statement affects zero rows. The
                    ' count is not checked, so the call still returns normally and the caller is
                    ' not told that nothing was updated.
                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub

    ''' <summary>
    ''' Runs the full update on its own connection using a row. The three key columns of drRow
    ''' select the table row, and the row's other three columns replace the stored values, passed on
    ''' exactly as the indexer returns them.
    ''' </summary>
    Friend Shared Sub Update(drRow As clsDbtblBinDetails.clsDrtblBinDetails)
       
        Try

            Dim strUpdateSQL As String =  "UPDATE [tblBinDetails] SET [BinDetailsBoatCount] = @BinDetailsBoatCount, [BinDetailsBoatWeight] = @BinDetailsBoatWeight, [BinDetailsDate] = @BinDetailsDate WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
            
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        
                scConnection.Open()
                
                Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
                    scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")

                    scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")

                    scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")

                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")

                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")

                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")

                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub    
    Friend Shared Sub Update( _
        intBinDetailsID As Integer, _
intBinDetailsBoatID As Integer, _
intBinDetailsFishSpeciesID As Integer, _
        ParamArray aspParams() As SqlParameter)

        Dim strUpdateSQL As String 
        Dim aslFields As New List(Of String)()

        Try
            ' The parameter names are checked and turned into SET items in the order given, and
            ' that order carries over into the SET list.
            For Each spParam in aspParams
                ' A name without the leading @ is rejected before any connection is opened. The
                ' throw sits inside the Try, so the caller receives it wrapped a second time, with
                ' the Update prefix in front of this message.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' The column name is the parameter name with its leading @ characters removed and
                ' the result put in brackets. TrimStart drops every leading @, so @@X and @X both
                ' give [X]. The bracketed name becomes part of the statement text, so it must name
                ' an existing column of tblBinDetails or the server rejects the statement.
                aslFields.Add("[" & spParam.ParameterName.TrimStart( New Char() {"@"c} ) _
                    & "] = " & spParam.ParameterName)
            Next

            ' The three key parameters used in the WHERE clause are added separately below, so
            ' they should not also appear in aspParams. If aspParams is empty, the SET list is
            ' empty and the statement is not valid SQL, so the call fails with the wrapped
            ' ApplicationException.
            strUpdateSQL = "UPDATE [tblBinDetails] SET " _
                & String.Join(", ", aslFields.ToArray() ) _
                & " WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"        
            
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        
                scConnection.Open()
                
                Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
                    scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID
                    scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID
                    scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID
                    
                    ' AddRange attaches the caller's own SqlParameter objects to this command, so
                    ' their SqlDbType, Size and Value are used exactly as the caller set them.
                    ' SqlClient refuses to add a SqlParameter that already belongs to another
                    ' command's collection.
                    scCommand.Parameters.AddRange(aspParams)

                    ' As in the fixed-column overloads, a key combination that matches no row
                    ' changes nothing and raises no error.
                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub

    ''' <summary>
    ''' Runs the full update on the caller's open connection, which this method neither opens nor
    ''' closes. No transaction is attached to the command, so it cannot run while that connection
    ''' has a pending local transaction.
    ''' </summary>
    Friend Shared Sub Update( _
        ByVal scConnection As SqlClient.SqlConnection, _
            intBinDetailsID As Integer, _
            intBinDetailsBoatID As Integer, _
            intBinDetailsFishSpeciesID As Integer, _
            intBinDetailsBoatCount As Nullable(Of Integer), _
            sngBinDetailsBoatWeight As Nullable(Of Single), _
            dtBinDetailsDate As Nullable(Of DateTime))

        Try

            Dim strUpdateSQL As String  = "UPDATE [tblBinDetails] SET [BinDetailsBoatCount] = @BinDetailsBoatCount, [BinDetailsBoatWeight] = @BinDetailsBoatWeight, [BinDetailsDate] = @BinDetailsDate WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
            
            ' The SQL text and parameter binding match the first Update overload; only the
            ' ownership of the connection differs.
            Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
                scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID
                scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID
                scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID

                If intBinDetailsBoatCount Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = intBinDetailsBoatCount
                End If

                If sngBinDetailsBoatWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = sngBinDetailsBoatWeight
                End If

                If dtBinDetailsDate Is Nothing Then
                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = dtBinDetailsDate
                End If

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub

    ''' <summary>
    ''' Runs the full update from a row on the caller's open connection. The key columns of drRow
    ''' must hold the stored row's current key values, because they only select the row and are
    ''' never written.
    ''' </summary>
    Friend Shared Sub Update( _
        ByVal scConnection As SqlClient.SqlConnection, _
            drRow As clsDbtblBinDetails.clsDrtblBinDetails)

        Try

            Dim strUpdateSQL As String  = "UPDATE [tblBinDetails] SET [BinDetailsBoatCount] = @BinDetailsBoatCount, [BinDetailsBoatWeight] = @BinDetailsBoatWeight, [BinDetailsDate] = @BinDetailsDate WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
            
            Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
                scCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")

                scCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")

                scCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")

                scCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")

                scCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")

                scCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")

                ' Only the command is disposed once this runs; the caller's connection stays open
                ' whether the update succeeds or fails.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex as Exception 
            Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " _
                & ex.Message, ex) 
        End Try

    End Sub 
End Class
