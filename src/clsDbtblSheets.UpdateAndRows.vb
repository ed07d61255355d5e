' Reads and writes rows of the tblSheets table with ADO.NET SqlClient commands. The Update
' overloads come in three families: one opens and closes its own connection from
' g_strConnectionString, one runs on a connection the caller supplies, and one also enlists in the
' caller's transaction. Each family takes typed nullable values, a typed clsDrtblSheets row, or
' any list of SqlParameters whose names choose the columns to set. The GetDataRow, GetDataRowLike
' and GetDataTable readers fill a typed clsDttblSheets table through a SqlDataAdapter and return
' its first row or the whole table. Every method rethrows ThreadAbortException unchanged and wraps
' any other failure in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Threading


Partial Friend NotInheritable Class clsDbtblSheets

#Region "Constructors and Destructors"


#End Region

#Region "Methods"

	''' <summary>
	''' Overwrites all four non-key columns of the row whose SheetID matches, on a connection this
	''' method opens and closes itself. A Nothing argument writes SQL NULL, so this overload cannot
	''' leave a column as it is; the ParamArray overload sets only the columns it is given. If no
	''' row has the SheetID, zero rows are affected and no error is raised.
	''' </summary>
	Friend Shared Sub Update(ByVal intSheetID As Integer, ByVal dtSheetDate As Global.System.Nullable(Of Date), ByVal intSheetEmployeeID As Global.System.Nullable(Of Integer), ByVal blnSheetSnapshot As Global.System.Nullable(Of Boolean), ByVal intSheetDailyStaff As Global.System.Nullable(Of Integer))
		Try
			Dim strCommand As String
			' SheetID appears only in the WHERE clause, so the key itself is never changed.
			strCommand = "UPDATE [tblSheets] SET [SheetDate] = @SheetDate, [SheetEmployeeID] = @SheetEmployeeID, [SheetSnapshot] = @SheetSnapshot, [SheetDailyStaff] = @SheetDailyStaff WHERE [SheetID] = @SheetID"
			' The Using block disposes the connection even when the command throws, which returns
			' it to the SqlClient pool; the explicit Close below runs only on the success path.
			Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
				cnSeafoodManagementSystem.Open()
				Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    cmSeafoodManagementSystem.Parameters.Add("@SheetID", SqlDbType.Int).Value = intSheetID

                    ' An empty Nullable tests as Nothing here. DBNull.Value is needed because
                    ' ADO.NET treats a parameter whose Value is Nothing as not supplied, and the
                    ' command would then fail instead of storing NULL.
                    If dtSheetDate Is Nothing Then
                        cmSeafoodManagementSystem.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = Global.System.DBNull.Value
                    Else
                        ' DateTime2 accepts the full range of the .NET Date type, so any Date
                        ' value can be sent without range conversion.
                        cmSeafoodManagementSystem.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = dtSheetDate
                    End If ' If dtSheetDate Is Nothing Then

                    If intSheetEmployeeID Is Nothing Then
                        cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = Global.System.DBNull.Value
                    Else
                        cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = intSheetEmployeeID
                    End If ' If intSheetEmployeeID Is Nothing Then

                    ' A Bit parameter sends True as 1 and False as 0.
                    If blnSheetSnapshot Is Nothing Then
                        cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = Global.System.DBNull.Value
                    Else
                        cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = blnSheetSnapshot
                    End If ' If blnSheetSnapshot Is Nothing Then

                    If intSheetDailyStaff Is Nothing Then
                        cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = Global.System.DBNull.Value
                    Else
                        cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = intSheetDailyStaff
                    End If ' If intSheetDailyStaff Is Nothing Then

                    ' The affected-row count is discarded, so a missing SheetID is
                    ' indistinguishable from a successful update.
                    cmSeafoodManagementSystem.ExecuteNonQuery()
				End Using ' cmSeafoodManagementSystem
				cnSeafoodManagementSystem.Close()
			End Using ' cnSeafoodManagementSystem
		Catch Ex As ThreadAbortException
			' The bare Throw keeps the abort exception and its stack as they are, so callers see a
			' thread abort rather than an ApplicationException.
			Throw
		Catch Ex As Exception
			' The method name and table are prefixed to the original message, and the original
			' exception travels as InnerException for diagnosis.
			Throw New ApplicationException("clsDbtblSheets.Update: Error updating record in table ""tblSheets"": " & Ex.Message(), Ex)
		End Try
	End Sub ' Update

	''' <summary>
	''' Same statement as the typed overload, but each value is read from the row by column name and
	''' passed as stored. A null column in a DataRow holds DBNull.Value, so NULLs reach SQL without
	''' any check here. If drRow is Nothing, the resulting NullReferenceException is wrapped in the
	''' ApplicationException below.
	''' </summary>
	Friend Shared Sub Update(ByVal drRow As clsDrtblSheets)
		Try
			Dim strCommand As String
			strCommand = "UPDATE [tblSheets] SET [SheetDate] = @SheetDate, [SheetEmployeeID] = @SheetEmployeeID, [SheetSnapshot] = @SheetSnapshot, [SheetDailyStaff] = @SheetDailyStaff WHERE [SheetID] = @SheetID"
			Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
				cnSeafoodManagementSystem.Open()
				Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    ' The row's own SheetID picks the record to update, so the row must carry the
                    ' key of an existing record.
                    cmSeafoodManagementSystem.Parameters.Add("@SheetID", SqlDbType.Int).Value = drRow("SheetID")
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = drRow("SheetDate")
                    cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = drRow("SheetEmployeeID")
                    cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = drRow("SheetSnapshot")
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = drRow("SheetDailyStaff")
                    cmSeafoodManagementSystem.ExecuteNonQuery()
				End Using ' cmSeafoodManagementSystem
				cnSeafoodManagementSystem.Close()
			End Using ' cnSeafoodManagementSystem
		Catch Ex As ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDbtblSheets.Update: Error updating record in table ""tblSheets"": " & Ex.Message(), Ex)
		End Try
	End Sub ' Update

    Friend Shared Sub Update(ByVal intSheetID As Integer, ByVal ParamArray aspParams() As SqlParameter)
        Dim strCommand As String
        Dim strParameterClauses As New List(Of String)
        Try
            For Each Param As SqlParameter In aspParams
                ' This check throws inside the Try, so the generic Catch wraps it again. The
                ' caller sees "clsDbtblSheets.Update: Error updating record in table "tblSheets":
                ' Parameter name missing leading '@'. Parameter: X".
                If Not Param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " _
                          & Param.ParameterName)
                End If
                ' The parameter name, with its leading '@' removed, is used as the column name, so
                ' each name must match a tblSheets column exactly. "@SheetDate" becomes
                ' "[SheetDate] = @SheetDate".
                strParameterClauses.Add( _
                "[" & Param.ParameterName.TrimStart("@"c) _
                & "] = " & Param.ParameterName)
            Next Param
            strCommand = "UPDATE [tblSheets] SET " _
            & String.Join(", ", strParameterClauses.ToArray) _
            & " WHERE [SheetID] = @SheetID"
            Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
                cnSeafoodManagementSystem.Open()
                Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    ' @SheetID is added before the caller's parameters. The caller's SqlParameter
                    ' objects then join this command's collection, and ADO.NET lets a parameter
                    ' belong to only one collection at a time, so build fresh parameter objects
                    ' for each call.
                    cmSeafoodManagementSystem.Parameters.Add("@SheetID", SqlDbType.Int).Value = intSheetID
                    cmSeafoodManagementSystem.Parameters.AddRange(aspParams)
                    cmSeafoodManagementSystem.ExecuteNonQuery()
                End Using ' cmSeafoodManagementSystem
                cnSeafoodManagementSystem.Close()
            End Using ' cnSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.Update: Error updating " _
            & "record in table ""tblSheets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same full-column update as the self-connecting overload, but on the caller's connection,
    ''' which must already be open for ExecuteNonQuery to run. The method never opens or closes it,
    ''' so several calls can share one connection. If that connection has an active local
    ''' transaction, use the overload that takes it, because SqlClient refuses commands on such a
    ''' connection that lack the transaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intSheetID As Integer, ByVal dtSheetDate As Global.System.Nullable(Of Date), ByVal intSheetEmployeeID As Global.System.Nullable(Of Integer), ByVal blnSheetSnapshot As Global.System.Nullable(Of Boolean), ByVal intSheetDailyStaff As Global.System.Nullable(Of Integer))
        Try
            Dim strCommand As String
            strCommand = "UPDATE [tblSheets] SET [SheetDate] = @SheetDate, [SheetEmployeeID] = @SheetEmployeeID, [SheetSnapshot] = @SheetSnapshot, [SheetDailyStaff] = @SheetDailyStaff WHERE [SheetID] = @SheetID"
            ' Only the command is disposed; the connection stays open and remains the caller's to
            ' close.
            Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, scConnection)
                cmSeafoodManagementSystem.Parameters.Add("@SheetID", Global.System.Data.SqlDbType.Int).Value = intSheetID

                If dtSheetDate Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDate", Global.System.Data.SqlDbType.DateTime2).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDate", Global.System.Data.SqlDbType.DateTime2).Value = dtSheetDate
                End If ' If dtSheetDate Is Nothing Then

                If intSheetEmployeeID Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", Global.System.Data.SqlDbType.Int).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", Global.System.Data.SqlDbType.Int).Value = intSheetEmployeeID
                End If ' If intSheetEmployeeID Is Nothing Then

                If blnSheetSnapshot Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", Global.System.Data.SqlDbType.Bit).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", Global.System.Data.SqlDbType.Bit).Value = blnSheetSnapshot
                End If ' If blnSheetSnapshot Is Nothing Then

                If intSheetDailyStaff Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", Global.System.Data.SqlDbType.Int).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", Global.System.Data.SqlDbType.Int).Value = intSheetDailyStaff
                End If ' If intSheetDailyStaff Is Nothing Then

                cmSeafoodManagementSystem.ExecuteNonQuery()
            End Using ' cmSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.Update: Error updating record in table ""tblSheets"": " & Ex.Message(), Ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Row-based update on the caller's open connection; values pass through as stored in the row,
    ''' DBNull included, and the caller keeps ownership of the connection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblSheets)
        Try
            Dim strCommand As String
            strCommand = "UPDATE [tblSheets] SET [SheetDate] = @SheetDate, [SheetEmployeeID] = @SheetEmployeeID, [SheetSnapshot] = @SheetSnapshot, [SheetDailyStaff] = @SheetDailyStaff WHERE [SheetID] = @SheetID"
            Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, scConnection)
                ' The row's SheetID selects the record, exactly as in the self-connecting row
                ' overload.
                cmSeafoodManagementSystem.Parameters.Add("@SheetID", Global.System.Data.SqlDbType.Int).Value = drRow("SheetID")
                cmSeafoodManagementSystem.Parameters.Add("@SheetDate", Global.System.Data.SqlDbType.DateTime2).Value = drRow("SheetDate")
                cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", Global.System.Data.SqlDbType.Int).Value = drRow("SheetEmployeeID")
                cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", Global.System.Data.SqlDbType.Bit).Value = drRow("SheetSnapshot")
                cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", Global.System.Data.SqlDbType.Int).Value = drRow("SheetDailyStaff")
                cmSeafoodManagementSystem.ExecuteNonQuery()
            End Using ' cmSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.Update: Error updating record in table ""tblSheets"": " & Ex.Message(), Ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Partial update on the caller's open connection. The SET clause is built from the parameter
    ''' names exactly as in the self-connecting ParamArray overload, including the failure when no
    ''' parameters are given.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intSheetID As Integer, ByVal ParamArray aspParams() As SqlParameter)
        Dim strCommand As String
        Dim strParameterClauses As New List(Of String)
        Try
            For Each Param As SqlParameter In aspParams
                If Not Param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " _
                          & Param.ParameterName)
                End If
                strParameterClauses.Add( _
                "[" & Param.ParameterName.TrimStart("@"c) _
                & "] = " & Param.ParameterName)
            Next Param
            strCommand = "UPDATE [tblSheets] SET " _
            & String.Join(", ", strParameterClauses.ToArray) _
            & " WHERE [SheetID] = @SheetID"
            ' The command is created after the SQL text is complete, so a name check that fails
            ' never touches the caller's connection.
            Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, scConnection)
                cmSeafoodManagementSystem.Parameters.Add("@SheetID", SqlDbType.Int).Value = intSheetID
                cmSeafoodManagementSystem.Parameters.AddRange(aspParams)
                cmSeafoodManagementSystem.ExecuteNonQuery()
            End Using ' cmSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.Update: Error updating " _
            & "record in table ""tblSheets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full-column update enlisted in the caller's transaction. The change becomes permanent only
    ''' when the caller commits and is undone by a rollback. SqlClient requires stTransaction to
    ''' belong to scConnection. When this method fails, the transaction is left open for the caller
    ''' to roll back.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intSheetID As Integer, ByVal dtSheetDate As Global.System.Nullable(Of Date), ByVal intSheetEmployeeID As Global.System.Nullable(Of Integer), ByVal blnSheetSnapshot As Global.System.Nullable(Of Boolean), ByVal intSheetDailyStaff As Global.System.Nullable(Of Integer))
        Try
            Dim strCommand As String
            strCommand = "UPDATE [tblSheets] SET [SheetDate] = @SheetDate, [SheetEmployeeID] = @SheetEmployeeID, [SheetSnapshot] = @SheetSnapshot, [SheetDailyStaff] = @SheetDailyStaff WHERE [SheetID] = @SheetID"
            ' Passing the transaction to the SqlCommand constructor enlists the command; without
            ' it, the command would be rejected on a connection with a pending transaction.
            Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, scConnection, stTransaction)
                cmSeafoodManagementSystem.Parameters.Add("@SheetID", Global.System.Data.SqlDbType.Int).Value = intSheetID

                If dtSheetDate Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDate", Global.System.Data.SqlDbType.DateTime2).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDate", Global.System.Data.SqlDbType.DateTime2).Value = dtSheetDate
                End If ' If dtSheetDate Is Nothing Then

                If intSheetEmployeeID Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", Global.System.Data.SqlDbType.Int).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", Global.System.Data.SqlDbType.Int).Value = intSheetEmployeeID
                End If ' If intSheetEmployeeID Is Nothing Then

                If blnSheetSnapshot Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", Global.System.Data.SqlDbType.Bit).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", Global.System.Data.SqlDbType.Bit).Value = blnSheetSnapshot
                End If ' If blnSheetSnapshot Is Nothing Then

                If intSheetDailyStaff Is Nothing Then
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", Global.System.Data.SqlDbType.Int).Value = Global.System.DBNull.Value
                Else
                    cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", Global.System.Data.SqlDbType.Int).Value = intSheetDailyStaff
                End If ' If intSheetDailyStaff Is Nothing Then

                cmSeafoodManagementSystem.ExecuteNonQuery()
            End Using ' cmSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.Update: Error updating record in table ""tblSheets"": " & Ex.Message(), Ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Row-based update inside the caller's transaction; the same pass-through of row values, and
    ''' the same commit or rollback ownership, apply as in the other overloads.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblSheets)
        Try
            Dim strCommand As String
            strCommand = "UPDATE [tblSheets] SET [SheetDate] = @SheetDate, [SheetEmployeeID] = @SheetEmployeeID, [SheetSnapshot] = @SheetSnapshot, [SheetDailyStaff] = @SheetDailyStaff WHERE [SheetID] = @SheetID"
            Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, scConnection, stTransaction)
                ' The row's current SheetID is the key that the transaction's UPDATE targets.
                cmSeafoodManagementSystem.Parameters.Add("@SheetID", Global.System.Data.SqlDbType.Int).Value = drRow("SheetID")
                cmSeafoodManagementSystem.Parameters.Add("@SheetDate", Global.System.Data.SqlDbType.DateTime2).Value = drRow("SheetDate")
                cmSeafoodManagementSystem.Parameters.Add("@SheetEmployeeID", Global.System.Data.SqlDbType.Int).Value = drRow("SheetEmployeeID")
                cmSeafoodManagementSystem.Parameters.Add("@SheetSnapshot", Global.System.Data.SqlDbType.Bit).Value = drRow("SheetSnapshot")
                cmSeafoodManagementSystem.Parameters.Add("@SheetDailyStaff", Global.System.Data.SqlDbType.Int).Value = drRow("SheetDailyStaff")
                cmSeafoodManagementSystem.ExecuteNonQuery()
            End Using ' cmSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.Update: Error updating record in table ""tblSheets"": " & Ex.Message(), Ex)
        End Try
    End Sub ' Update

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As _
            SqlTransaction, ByVal intSheetID As Integer, ByVal ParamArray aspParams() As SqlParameter)
        Dim strCommand As String
        Dim strParameterClauses As New List(Of String)
        Try
            For Each Param As SqlParameter In aspParams
                If Not Param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " _
                          & Param.ParameterName)
                End If
                strParameterClauses.Add( _
                "[" & Param.ParameterName.TrimStart("@"c) _
                & "] = " & Param.ParameterName)
            Next Param
            strCommand = "UPDATE [tblSheets] SET " _
            & String.Join(", ", strParameterClauses.ToArray) _
            & " WHERE [SheetID] = @SheetID"
            ' The command is bound to both the connection and the transaction, so the partial
            ' update commits or rolls back with the caller's other work.
            Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, scConnection, stTransaction)
                cmSeafoodManagementSystem.Parameters.Add("@SheetID", SqlDbType.Int).Value = intSheetID
                cmSeafoodManagementSystem.Parameters.AddRange(aspParams)
                cmSeafoodManagementSystem.ExecuteNonQuery()
            End Using ' cmSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.Update: Error updating " _
            & "record in table ""tblSheets"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an instance of a <see cref="clsDrtblSheets">clsDrtblSheets</see> object containing
    ''' a row from table "tblSheets". Returns null if no rows exists in the table.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtblSheets
        ' With no WHERE or ORDER BY, the server decides which row comes first, and the whole table
        ' is read into memory just to take one row.
        Dim drRow As clsDrtblSheets = Nothing
        Try
            Dim strCommand As String
            strCommand = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
                cnSeafoodManagementSystem.Open()

                Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    Using daSeafoodManagementSystem As New SqlClient.SqlDataAdapter(cmSeafoodManagementSystem)

                        ' Filling the typed clsDttblSheets, rather than a plain DataTable, is what
                        ' lets Rows(0) be cast to clsDrtblSheets below; casting a plain DataRow
                        ' that way would throw InvalidCastException.
                        Using dtSeafoodManagementSystem As New clsDttblSheets
                            daSeafoodManagementSystem.Fill(dtSeafoodManagementSystem)

                            If dtSeafoodManagementSystem.Rows.Count > 0 Then
                                drRow = CType(dtSeafoodManagementSystem.Rows(0), clsDrtblSheets)
                            End If ' If dtSeafoodManagementSystem.Rows.Count > 0 Then
                        End Using ' dtSeafoodManagementSystem
                    End Using ' daSeafoodManagementSystem
                End Using ' cmSeafoodManagementSystem
                ' As in the Update overloads, Close runs only on success, and the Using covers the
                ' failure path.
                cnSeafoodManagementSystem.Close()
            End Using ' cnSeafoodManagementSystem

        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving " _
         & "data from table ""tblSheets"": " & Ex.Message, Ex)
        End Try

        Return drRow
    End Function ' GetDataRow

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblSheets
        Dim drRow As clsDrtblSheets = Nothing

        Try
            Dim strCommand As String
            Dim Param As SqlParameter
            Dim strParameterClauses As New List(Of String)

            strCommand = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each Param In aspParams
                If Not Param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                     & "Parameter: " & Param.ParameterName)
                End If
                ' The column name is the parameter name stripped of '@', so each name must match a
                ' tblSheets column.
                strParameterClauses.Add("[" & Param.ParameterName.Trim("@"c) _
                & "] = " & Param.ParameterName)
            Next Param

            ' The WHERE keyword is added only when at least one clause exists, which avoids an
            ' empty "WHERE".
            If strParameterClauses.Count > 0 Then
                ' This is the Visual Basic Join function, which takes the array first and the
                ' delimiter second.
                strCommand &= " WHERE " & Join(strParameterClauses.ToArray, " AND ")
            End If

            Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
                cnSeafoodManagementSystem.Open()

                Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    ' The caller's parameter objects are attached to this command, so the same
                    ' one-collection-at-a-time rule applies as in the partial Update.
                    cmSeafoodManagementSystem.Parameters.AddRange(aspParams)

                    Using daSeafoodManagementSystem As New SqlClient.SqlDataAdapter(cmSeafoodManagementSystem)

                        Using dtSeafoodManagementSystem As New clsDttblSheets
                            daSeafoodManagementSystem.Fill(dtSeafoodManagementSystem)

                            If dtSeafoodManagementSystem.Rows.Count > 0 Then
                                drRow = CType(dtSeafoodManagementSystem.Rows(0), clsDrtblSheets)
                            End If ' If dtSeafoodManagementSystem.Rows.Count > 0 Then
                        End Using ' dtSeafoodManagementSystem
                    End Using ' daSeafoodManagementSystem
                End Using ' cmSeafoodManagementSystem
                cnSeafoodManagementSystem.Close()
            End Using ' cnSeafoodManagementSystem

        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving " _
         & "data from table ""tblSheets"": " & Ex.Message, Ex)
        End Try

        Return drRow
    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblSheets
        Dim drRow As clsDrtblSheets = Nothing

        Try
            Dim strCommand As String
            Dim Param As SqlParameter
            Dim strParameterClauses As New List(Of String)

            strCommand = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each Param In aspParams
                If Not Param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                     & "Parameter: " & Param.ParameterName)
                End If
                ' The operator is chosen from the runtime type of Value when the SQL text is
                ' built, not from the parameter's SqlDbType.
                If TypeOf Param.Value Is String Then
                    strParameterClauses.Add("[" & Param.ParameterName.Trim("@"c) _
                    & "] LIKE " & Param.ParameterName)
                Else
                    strParameterClauses.Add("[" & Param.ParameterName.Trim("@"c) _
                    & "] = " & Param.ParameterName)
                End If

            Next Param

            ' No parameters means no WHERE, which returns the first row of the whole table.
            If strParameterClauses.Count > 0 Then
                strCommand &= " WHERE " & Join(strParameterClauses.ToArray, " AND ")
            End If ' If strParameterClauses.Count > 0 Then

            Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
                cnSeafoodManagementSystem.Open()

                Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    cmSeafoodManagementSystem.Parameters.AddRange(aspParams)

                    Using daSeafoodManagementSystem As New SqlClient.SqlDataAdapter(cmSeafoodManagementSystem)

                        Using dtSeafoodManagementSystem As New clsDttblSheets
                            daSeafoodManagementSystem.Fill(dtSeafoodManagementSystem)

                            If dtSeafoodManagementSystem.Rows.Count > 0 Then
                                drRow = CType(dtSeafoodManagementSystem.Rows(0), clsDrtblSheets)
                            End If ' If dtSeafoodManagementSystem.Rows.Count > 0 Then
                        End Using ' dtSeafoodManagementSystem
                    End Using ' daSeafoodManagementSystem
                End Using ' cmSeafoodManagementSystem
                cnSeafoodManagementSystem.Close()
            End Using ' cnSeafoodManagementSystem

        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving " _
         & "data from table ""tblSheets"": " & Ex.Message, Ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Fetches the row whose SheetID matches, or returns Nothing when there is none. AddWithValue
    ''' infers an Int parameter from the Integer argument.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal intSheetID As Integer) As clsDrtblSheets
        Dim drRow As clsDrtblSheets = Nothing
        Try
            Dim strCommand As String
            strCommand = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"

            Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
                cnSeafoodManagementSystem.Open()

                Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    cmSeafoodManagementSystem.Parameters.AddWithValue("@SheetID", intSheetID)

                    Using daSeafoodManagementSystem As New SqlClient.SqlDataAdapter(cmSeafoodManagementSystem)

                        Using dtSeafoodManagementSystem As New clsDttblSheets
                            daSeafoodManagementSystem.Fill(dtSeafoodManagementSystem)

                            ' SheetID is used as the row key here, so at most one row is expected;
                            ' only the first is returned in any case.
                            If dtSeafoodManagementSystem.Rows.Count > 0 Then
                                drRow = CType(dtSeafoodManagementSystem.Rows(0), clsDrtblSheets)
                            End If ' If dtSeafoodManagementSystem.Rows.Count > 0 Then
                        End Using ' dtSeafoodManagementSystem
                    End Using ' daSeafoodManagementSystem
                End Using ' cmSeafoodManagementSystem
                cnSeafoodManagementSystem.Close()
            End Using ' cnSeafoodManagementSystem

        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving " _
            & "data from table ""tblSheets"": " & Ex.Message, Ex)
        End Try
        Return drRow
    End Function ' GetDataRow

    ''' <summary>
    ''' Returns every row of tblSheets as a new typed table, or an empty table (not Nothing) when
    ''' the table has no rows. The table is not in a Using block because the caller receives it and
    ''' owns its disposal.
    ''' </summary>
    Friend Shared Function GetDataTable() As clsDttblSheets
        Dim dtSeafoodManagementSystem As clsDttblSheets
        Try
            Dim strCommand As String
            strCommand = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
            Using cnSeafoodManagementSystem As New SqlClient.SqlConnection(g_strConnectionString)
                cnSeafoodManagementSystem.Open()
                Using cmSeafoodManagementSystem As New SqlClient.SqlCommand(strCommand, cnSeafoodManagementSystem)
                    Using daSeafoodManagementSystem As New SqlClient.SqlDataAdapter(cmSeafoodManagementSystem)
                        ' The table is created and filled inside the Try, so Return is reached
                        ' only after a successful Fill; any failure leaves through the Catch
                        ' blocks instead.
                        dtSeafoodManagementSystem = New clsDttblSheets
                        daSeafoodManagementSystem.Fill(dtSeafoodManagementSystem)
                    End Using ' daSeafoodManagementSystem
                End Using ' cmSeafoodManagementSystem
                cnSeafoodManagementSystem.Close()
            End Using ' cnSeafoodManagementSystem
        Catch Ex As ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving " _
                & "data from table ""tblSheets"": " & Ex.Message(), Ex)
        End Try
        ' The returned table is no longer connected to the database; changes made to it are saved
        ' only through the Update overloads.
        Return dtSeafoodManagementSystem
    End Function ' GetDataTable

#End Region

End Class ' clsDbtblSheets
