' Reads and updates rows of tblDestination in SQL Server through parameterized ADO.NET commands,
' returning results as the typed clsDttblDestination table or clsDrtblDestination row. The Update
' overloads differ by who supplies the connection. Some open and close their own from
' g_strConnectionString, some run on a caller's open connection, and some also enlist a caller's
' transaction. Each accepts a whole row or a ParamArray of SqlParameter whose names become the SET
' list, and the caller-connection forms also accept separate column values. The read functions
' always open their own connection, let an adapter fill a typed table, and return either the table
' or just its first row. Every method rethrows ThreadAbortException untouched and wraps any other
' failure in an ApplicationException that keeps the original as InnerException.
Option Explicit On
Option Strict On

Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblDestination

#Region "Update"
    ''' <summary>
    ''' Writes all four editable columns of the row back, matching on the row's DestinationID, over
    ''' a connection it opens itself. If no record has that ID, the UPDATE affects nothing and no
    ''' error is raised, because the affected-row count from ExecuteNonQuery is discarded.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As clsDrtblDestination)
        Try
            ' define SQL statement
            Const strSQL As String = "UPDATE [tblDestination] SET [DestinationName] = @DestinationName, [DestinationLocal] = @DestinationLocal, [DestinationStock] = @DestinationStock, [DestinationWeightResolution] = @DestinationWeightResolution WHERE [DestinationID] = @DestinationID"
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' set parameter values
                    scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = drRow("DestinationID")
                    ' Values are read straight from the row, so a DBNull held in the row is sent
                    ' as SQL NULL. With no Size given, SqlClient sizes the NVarChar parameter from
                    ' the value's length.
                    scCommand.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
                    scCommand.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
                    scCommand.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
                    ' Sent as Int like @DestinationID, so the row's value must convert to a 32-bit
                    ' integer or the command fails before it reaches the server.
                    scCommand.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")
                    ' execute query
                    scCommand.ExecuteNonQuery()
                End Using
                ' close connection
                scConnection.Close()
            End Using
        Catch e As System.Threading.ThreadAbortException
            ' Rethrown unchanged, so a thread abort reaches callers as itself and is not caught by
            ' the general handler below.
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub

    Friend Shared Sub Update(ByVal intDestinationID As Integer, ByVal ParamArray aspParams() As SqlParameter)
        Try

            Dim strSetClause As String
            Dim strSQL As String
            Dim strSetParams As New List(Of String)
            ' With no parameters the loop adds nothing and the SET clause comes out empty. The
            ' server then rejects the statement, and the caller gets that error wrapped in the
            ' ApplicationException below.
            For Each sprmCurrent As SqlParameter In aspParams
                ' check parameter name
                If Not sprmCurrent.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so the caller receives it wrapped again by the outer
                    ' handler, with this message following the "Error updating record" prefix. No
                    ' connection has been opened at this point.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmCurrent.ParameterName)
                Else
                    ' The name minus its leading '@' is taken as the column name, so
                    ' "@DestinationLocal" becomes "[DestinationLocal] = @DestinationLocal". The
                    ' parameter name must therefore match a real column of tblDestination.
                    strSetParams.Add("[" & sprmCurrent.ParameterName.TrimStart("@"c) & "] = " & sprmCurrent.ParameterName)
                End If
            Next
            ' Assignments are separated by ", ". A single parameter gives one assignment with no
            ' separator.
            strSetClause = String.Join(", ", strSetParams.ToArray)
            ' @DestinationID is always the key. A caller parameter also named @DestinationID would
            ' put the key column into the SET list and declare the variable a second time next to
            ' the one added below, which SQL Server rejects.
            strSQL = "UPDATE [tblDestination] SET " & strSetClause & " WHERE [DestinationID] = @DestinationID"
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' set parameter values
                    scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
                    ' add parameter array to command
                    scCommand.Parameters.AddRange(aspParams)
                    ' execute query
                    scCommand.ExecuteNonQuery()
                End Using
                ' close connection
                scConnection.Close()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub

    ''' <summary>
    ''' Updates all four columns from separate values over a connection the caller owns. The
    ''' connection must already be open, and it is neither opened, closed nor disposed here, so the
    ''' caller can run further statements on it. Because no transaction is attached, SqlClient
    ''' refuses to run this command if the connection has a pending local transaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal intDestinationID As Integer, ByVal strDestinationName As String, _
        ByVal blnDestinationLocal As Boolean?, _
        ByVal blnDestinationStock As Boolean?, _
        ByVal intDestinationWeightResolution As Integer)
        Try
            ' define SQL statement
            Const strSQL As String = "UPDATE [tblDestination] SET [DestinationName] = @DestinationName, [DestinationLocal] = @DestinationLocal, [DestinationStock] = @DestinationStock, [DestinationWeightResolution] = @DestinationWeightResolution WHERE [DestinationID] = @DestinationID"
            ' create SQL command object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' set parameter values
                scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
                ' A parameter whose Value is Nothing is not sent at all, which would leave
                ' @DestinationName undeclared on the server. Supplying DBNull.Value sends SQL NULL
                ' instead.
                If strDestinationName Is Nothing Then
                    scCommand.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
                End If
                ' Boolean? lets callers write NULL. Nothing maps to DBNull.Value, while True or
                ' False is boxed and sent as bit 1 or 0.
                If blnDestinationLocal Is Nothing Then
                    scCommand.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
                End If
                If blnDestinationStock Is Nothing Then
                    scCommand.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
                End If
                ' A plain Integer, so this overload always writes a number to this column. For
                ' example, 0 is stored as 0, never as NULL.
                scCommand.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution
                ' execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub


    ''' <summary>
    ''' Same statement as the row-based Update above, run on the caller's open connection. The
    ''' connection's lifetime is left to the caller, and only the command is disposed.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblDestination)
        Try
            ' define SQL statement
            Const strSQL As String = "UPDATE [tblDestination] SET [DestinationName] = @DestinationName, [DestinationLocal] = @DestinationLocal, [DestinationStock] = @DestinationStock, [DestinationWeightResolution] = @DestinationWeightResolution WHERE [DestinationID] = @DestinationID"
            ' create SQL command object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' set parameter values
                scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = drRow("DestinationID")
                ' A DBNull held in the row goes out unchanged and becomes SQL NULL in the column.
                scCommand.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
                scCommand.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
                scCommand.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
                scCommand.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")
                ' execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the same column-named SET list as the self-connecting ParamArray overload, but runs
    ''' on the caller's open connection. The caller's SqlParameter objects end up in this command's
    ''' collection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal intDestinationID As Integer, ByVal ParamArray aspParams() As SqlParameter)
        Try

            Dim strSetClause As String
            Dim strSQL As String
            Dim strSetParams As New List(Of String)
            ' A parameter without '@' aborts the method before any command exists, so no partial
            ' update is sent.
            For Each sprmCurrent As SqlParameter In aspParams
                ' check parameter name
                If Not sprmCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmCurrent.ParameterName)
                Else
                    strSetParams.Add("[" & sprmCurrent.ParameterName.TrimStart("@"c) & "] = " & sprmCurrent.ParameterName)
                End If
            Next
            ' Empty when aspParams is empty, which produces "SET  WHERE"; the server rejects that,
            ' and the error surfaces through the wrapping handler.
            strSetClause = String.Join(", ", strSetParams.ToArray)
            strSQL = "UPDATE [tblDestination] SET " & strSetClause & " WHERE [DestinationID] = @DestinationID"
            ' create SQL command object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' set parameter values
                scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
                ' add parameter array to command
                scCommand.Parameters.AddRange(aspParams)
                ' execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub


    ''' <summary>
    ''' Same as the value-based overload on a caller connection, but the command is enlisted in
    ''' stTransaction, so the update commits or rolls back together with the caller's other work.
    ''' stTransaction must belong to scConnection, otherwise SqlClient throws when the command
    ''' executes.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal intDestinationID As Integer, ByVal strDestinationName As String, _
        ByVal blnDestinationLocal As Boolean?, _
        ByVal blnDestinationStock As Boolean?, _
        ByVal intDestinationWeightResolution As Integer)
        Try
            ' define SQL statement
            Const strSQL As String = "UPDATE [tblDestination] SET [DestinationName] = @DestinationName, [DestinationLocal] = @DestinationLocal, [DestinationStock] = @DestinationStock, [DestinationWeightResolution] = @DestinationWeightResolution WHERE [DestinationID] = @DestinationID"
            ' create SQL command object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' set parameter values
                scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
                ' Nothing for the name becomes SQL NULL, exactly as in the overload without a
                ' transaction.
                If strDestinationName Is Nothing Then
                    scCommand.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = strDestinationName
                End If
                If blnDestinationLocal Is Nothing Then
                    scCommand.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = blnDestinationLocal
                End If
                ' Nothing becomes NULL, True or False becomes 1 or 0.
                If blnDestinationStock Is Nothing Then
                    scCommand.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = blnDestinationStock
                End If
                ' Always a number here, so a NULL in this column cannot be written through this
                ' overload.
                scCommand.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = intDestinationWeightResolution
                ' execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub


    ''' <summary>
    ''' Row-based update inside the caller's transaction. Nothing is committed here, so the change
    ''' stays pending until the caller commits and disappears if the caller rolls back.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblDestination)
        Try
            ' define SQL statement
            Const strSQL As String = "UPDATE [tblDestination] SET [DestinationName] = @DestinationName, [DestinationLocal] = @DestinationLocal, [DestinationStock] = @DestinationStock, [DestinationWeightResolution] = @DestinationWeightResolution WHERE [DestinationID] = @DestinationID"
            ' create SQL command object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' set parameter values
                scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = drRow("DestinationID")
                scCommand.Parameters.Add("@DestinationName", SqlDbType.NVarChar).Value = drRow("DestinationName")
                scCommand.Parameters.Add("@DestinationLocal", SqlDbType.Bit).Value = drRow("DestinationLocal")
                scCommand.Parameters.Add("@DestinationStock", SqlDbType.Bit).Value = drRow("DestinationStock")
                scCommand.Parameters.Add("@DestinationWeightResolution", SqlDbType.Int).Value = drRow("DestinationWeightResolution")
                ' execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub


    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal intDestinationID As Integer, ByVal ParamArray aspParams() As SqlParameter)
        Try

            Dim strSetClause As String
            Dim strSQL As String
            Dim strSetParams As New List(Of String)
            For Each sprmCurrent As SqlParameter In aspParams
                ' check parameter name
                If Not sprmCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmCurrent.ParameterName)
                Else
                    ' TrimStart removes only leading '@' characters, so the column name is the
                    ' rest of the parameter name as written.
                    strSetParams.Add("[" & sprmCurrent.ParameterName.TrimStart("@"c) & "] = " & sprmCurrent.ParameterName)
                End If
            Next
            strSetClause = String.Join(", ", strSetParams.ToArray)
            strSQL = "UPDATE [tblDestination] SET " & strSetClause & " WHERE [DestinationID] = @DestinationID"
            ' create SQL command object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' set parameter values
                scCommand.Parameters.Add("@DestinationID", SqlDbType.Int).Value = intDestinationID
                ' add parameter array to command
                scCommand.Parameters.AddRange(aspParams)
                ' execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            ' Rethrown unchanged. The caller's transaction is not rolled back here, and deciding
            ' its outcome after any failure stays with the caller.
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.Update: Error updating record in table ""tblDestination"": " & e.Message, e)
        End Try
    End Sub


#End Region

#Region "ReadRow"
    ''' <summary>
    ''' Reads the whole table with no WHERE and returns only the first row the adapter stores, or
    ''' Nothing when the table is empty. With no ORDER BY, SQL Server does not guarantee which
    ''' record comes first.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtblDestination
        ' Starts as Nothing, so an empty result returns Nothing rather than throwing.
        Dim drRow As clsDrtblDestination = Nothing
        Try
            Dim strSQL As String
            ' Selects six columns, including SSMA_TimeStamp, which no Update statement in this
            ' class writes.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                ' create SQL data adapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' The cast below relies on this typed table producing clsDrtblDestination
                        ' rows. If it did not, CType would throw InvalidCastException, and the
                        ' catch would wrap it.
                        Using dtblResult As New clsDttblDestination
                            ' fill the data table
                            sdaDataAdapter.Fill(dtblResult)
                            ' check if the record was found
                            If dtblResult.Rows.Count > 0 Then
                                ' populate data row
                                drRow = CType(dtblResult.Rows(0), clsDrtblDestination)
                            End If
                        End Using
                    End Using
                End Using
                ' close connection
                scConnection.Close()
            End Using
            ' Callers must test for Nothing, because no matching row is not reported as an error.
            Return drRow
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & e.Message, e)
        End Try
    End Function


    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblDestination
        Dim drRow As clsDrtblDestination = Nothing
        Try
            Dim strSQL As String
            Dim strWhere As String
            Dim strWhereParams As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' Only names are checked here. Values go to the server as they are, and a DBNull value
            ' yields "= NULL", which matches no row under SQL Server's default ANSI_NULLS setting.
            For Each sprmCurrent As SqlParameter In aspParams
                ' check parameter name
                If Not sprmCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmCurrent.ParameterName)
                Else
                    ' Trim removes '@' from both ends of the name, whereas the Update methods use
                    ' TrimStart.
                    strWhereParams.Add("[" & sprmCurrent.ParameterName.Trim("@"c) & "] = " & sprmCurrent.ParameterName)
                End If
            Next
            ' build where clause
            If strWhereParams.Count > 0 Then
                ' Join here is the Visual Basic runtime's Strings.Join. The " AND " separator
                ' means a row must satisfy every condition.
                strWhere = Join(strWhereParams.ToArray, " AND ")
                strSQL = strSQL & " WHERE " & strWhere
            End If
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' add parameter values
                    scCommand.Parameters.AddRange(aspParams)
                    ' create SQL data adapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Using dtblResult As New clsDttblDestination
                            ' fill the data table
                            sdaDataAdapter.Fill(dtblResult)
                            ' check if the record was found
                            If dtblResult.Rows.Count > 0 Then
                                ' populate data row
                                drRow = CType(dtblResult.Rows(0), clsDrtblDestination)
                            End If
                        End Using
                    End Using
                End Using
                ' close connection
                scConnection.Close()
            End Using
            Return drRow
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & e.Message, e)
        End Try
    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblDestination
        Dim drRow As clsDrtblDestination = Nothing
        Try
            Dim strSQL As String
            Dim strWhere As String
            Dim strWhereParams As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            For Each sprmCurrent As SqlParameter In aspParams
                ' check parameter name
                If Not sprmCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmCurrent.ParameterName)
                Else
                    ' The operator depends on the runtime type of Value. A String gets LIKE, while
                    ' an Integer, Boolean or DBNull value gets '='. A String without wildcards
                    ' behaves as an equality test, except that '_' and '[' still act as LIKE
                    ' pattern characters.
                    If TypeOf sprmCurrent.Value Is String Then
                        strWhereParams.Add("[" & sprmCurrent.ParameterName.Trim("@"c) & "] LIKE " & sprmCurrent.ParameterName)
                    Else
                        strWhereParams.Add("[" & sprmCurrent.ParameterName.Trim("@"c) & "] = " & sprmCurrent.ParameterName)
                    End If
                End If
            Next
            ' build where clause
            If strWhereParams.Count > 0 Then
                ' Mixed conditions are joined the same way. For example, "[DestinationName] LIKE
                ' @DestinationName AND [DestinationStock] = @DestinationStock".
                strWhere = Join(strWhereParams.ToArray, " AND ")
                strSQL = strSQL & " WHERE " & strWhere
            End If
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' add parameter values
                    scCommand.Parameters.AddRange(aspParams)
                    ' create SQL data adapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Using dtblResult As New clsDttblDestination
                            ' fill the data table
                            sdaDataAdapter.Fill(dtblResult)
                            ' check if the record was found
                            If dtblResult.Rows.Count > 0 Then
                                ' populate data row
                                drRow = CType(dtblResult.Rows(0), clsDrtblDestination)
                            End If
                        End Using
                    End Using
                End Using
                ' close connection
                scConnection.Close()
            End Using
            ' Nothing when no row matched the patterns.
            Return drRow
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & e.Message, e)
        End Try
    End Function



    Friend Shared Function GetDataRow(ByVal intDestinationID As Integer) As clsDrtblDestination
        Dim drRow As clsDrtblDestination = Nothing
        Try
            Dim strSQL As String
            ' The ID is bound as a parameter, so the statement text stays constant whatever ID is
            ' requested.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                ' add parameter values
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)
                    ' create SQL data adapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Using dtblResult As New clsDttblDestination
                            ' fill the data table
                            sdaDataAdapter.Fill(dtblResult)
                            ' check if the record was found
                            If dtblResult.Rows.Count > 0 Then
                                ' populate data row
                                drRow = CType(dtblResult.Rows(0), clsDrtblDestination)
                            End If
                        End Using
                    End Using
                End Using
                ' close connection
                scConnection.Close()
            End Using
            Return drRow
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & e.Message, e)
        End Try
    End Function
#End Region

#Region "ReadTable"

    ''' <summary>
    ''' Returns every row in a new typed table that the caller then owns. The table is created
    ''' outside any Using, so returning from inside the Using blocks disposes the adapter, command
    ''' and connection but not the table. An empty tblDestination yields an empty table, not
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As clsDttblDestination
        Try
            Dim strSQL As String
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' create SQL data adapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' create data table
                        Dim dtblResult As New clsDttblDestination
                        ' fill the data table
                        sdaDataAdapter.Fill(dtblResult)
                        ' return the data table
                        Return dtblResult
                    End Using
                End Using
                ' close connection
                scConnection.Close()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' strOrderBy is placed into the SQL text exactly as given, not bound as a parameter. It must
    ''' therefore be a valid ORDER BY list such as "[DestinationName] DESC, [DestinationID]". An
    ''' empty string leaves "ORDER BY " with nothing after it, which the server rejects and the
    ''' catch wraps.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblDestination
        Try
            ' define SQL statement
            Dim strSQL As String
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] ORDER BY " & strOrderBy
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' create SQL data adapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' create data table
                        Dim dtblResult As New clsDttblDestination
                        ' fill the data table
                        sdaDataAdapter.Fill(dtblResult)
                        ' return the data table
                        Return dtblResult
                    End Using
                End Using
                ' close connection
                scConnection.Close()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns, in a new table, all rows whose columns equal every supplied parameter value. An
    ''' explicitly passed empty array adds no WHERE and returns the whole table, the same as
    ''' GetDataTable().
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDttblDestination
        Try
            Dim strSQL As String
            Dim strWhere As String
            Dim strWhereParams As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' Each parameter must be a fresh SqlParameter, since AddRange below adds these same
            ' objects to this command's collection.
            For Each sprmCurrent As SqlParameter In aspParams
                ' check parameter name
                If Not sprmCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmCurrent.ParameterName)
                Else
                    ' "@DestinationStock" maps to "[DestinationStock] = @DestinationStock". The
                    ' name after the '@' must be a real column, or the server reports an invalid
                    ' column.
                    strWhereParams.Add("[" & sprmCurrent.ParameterName.Trim("@"c) & "] = " & sprmCurrent.ParameterName)
                End If
            Next
            ' build where clause
            If strWhereParams.Count > 0 Then
                ' Two filters produce "WHERE [DestinationLocal] = @DestinationLocal AND
                ' [DestinationStock] = @DestinationStock", so only rows meeting both are returned.
                strWhere = Join(strWhereParams.ToArray, " AND ")
                strSQL = strSQL & " WHERE " & strWhere
            End If
            ' create SQL connection object
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' open connection
                scConnection.Open()
                ' create SQL command object
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' add parameter values
                    scCommand.Parameters.AddRange(aspParams)
                    ' create SQL data adapter object
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' create data table
                        Dim dtblResult As New clsDttblDestination
                        ' fill the data table
                        sdaDataAdapter.Fill(dtblResult)
                        ' return the data table
                        Return dtblResult
                    End Using
                End Using
                ' close connection
                scConnection.Close()
            End Using
        Catch e As System.Threading.ThreadAbortException
            ' Rethrown unchanged, like every other method here, so only ordinary failures are
            ' wrapped with the GetDataTable message.
            Throw
        Catch e As Exception
            ' something unexpected has occurred
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & e.Message, e)
        End Try
    End Function
#End Region


End Class
