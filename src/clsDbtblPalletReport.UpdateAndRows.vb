Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletReport

#Region " Methods "

#Region " Update Methods "

    ''' <summary>
    ''' Update a record in the database.
    ''' </summary>
    ''' <param name="aspParams">Array of fields/parameters to update.</param>
    Friend Shared Sub Update(ByVal ParamArray aspParams() As SqlParameter)
        ' Each parameter name doubles as its column name, so "@fldPalletReportBinKG" yields
        ' "[fldPalletReportBinKG] = @fldPalletReportBinKG". Every parameter passed becomes a SET
        ' item. This overload opens and closes its own connection, so it never joins a caller's
        ' transaction.
        Dim strSQL As String
        Dim aryFields As New List(Of String)

        Try

            ' List of fields and parameters.
            ' We use a single array of SQLParameter here (twin-parameters) as there is no possiblity the
            '  SQL field and value can go out of sync with .NET DB transactions.

            ' Build list of fields for SQL update.
            For Each sparam As SqlParameter In aspParams
                ' The leading '@' check keeps the placeholder and the column in step. Without it,
                ' "[x] = x" would be read by SQL Server as a column reference rather than a
                ' parameter. It is thrown inside Try, so the caller receives it wrapped in
                ' ApplicationException.
                If Not sparam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                aryFields.Add("[" & sparam.ParameterName.TrimStart("@"c) & "] = " & sparam.ParameterName)
            Next

            ' Generate SQL.
            strSQL = "UPDATE [tblPalletReport] SET " & String.Join(", ", aryFields.ToArray()) & ""

            ' Create new database objects (connection, command).
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cnDatabase As New SqlConnection(g_strConnectionString)
                cnDatabase.Open()
                Using cmdDatabase As New SqlCommand(strSQL, cnDatabase)

                    ' Add parameters to database command object.
                    cmdDatabase.Parameters.AddRange(aspParams)

                    ' Execute the statement.
                    cmdDatabase.ExecuteNonQuery()

                End Using
                cnDatabase.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Rethrown unchanged so a thread abort is not reported as an ApplicationException.
            ' Every other error is wrapped, with the original kept as InnerException.
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
     ByVal guidPalletReportID As System.Guid, _
     ByVal lngfldPalletReportDestinationID As Long, _
     ByVal lngfldPalletReportSpeciesID As Long, _
     ByVal lngfldPalletReportProductID As Long, _
     ByVal lngfldPalletReportMinSize As Long, _
     ByVal lngfldPalletReportMaxSize As Long, _
     ByVal lngfldPalletReportBinCount As Long, _
     ByVal lngfldPalletReportBinKG As Long, _
     ByVal decfldPalletReportCostPriceKG As Decimal, _
     ByVal decfldPalletReportSellPriceKG As Decimal)

        ' The caller owns scConnection: it must already be open, and this method neither opens nor
        ' closes it. All ten columns are always written, including PalletReportID.
        Dim strSQL As String

        Try

            ' Generate SQL.
            strSQL = "UPDATE [tblPalletReport] SET [PalletReportID] = @PalletReportID" & _
             ", [fldPalletReportDestinationID] = @fldPalletReportDestinationID" & _
             ", [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID" & _
             ", [fldPalletReportProductID] = @fldPalletReportProductID" & _
             ", [fldPalletReportMinSize] = @fldPalletReportMinSize" & _
             ", [fldPalletReportMaxSize] = @fldPalletReportMaxSize" & _
             ", [fldPalletReportBinCount] = @fldPalletReportBinCount" & _
             ", [fldPalletReportBinKG] = @fldPalletReportBinKG" & _
             ", [fldPalletReportCostPriceKG] = @fldPalletReportCostPriceKG" & _
             ", [fldPalletReportSellPriceKG] = @fldPalletReportSellPriceKG" & _
             " WHERE [PalletReportID] = @PalletReportID"

            ' Create new database objects (command) based on existing connection.
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cmdDatabase As New SqlCommand(strSQL, scConnection)

                ' Add parameters to database command object.
                cmdDatabase.Parameters.Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = guidPalletReportID
                ' Each name added here must match a placeholder in strSQL exactly; a missing or
                ' misspelt parameter makes ExecuteNonQuery fail.
                cmdDatabase.Parameters.Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = lngfldPalletReportDestinationID
                cmdDatabase.Parameters.Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = lngfldPalletReportSpeciesID
                cmdDatabase.Parameters.Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = lngfldPalletReportProductID
                cmdDatabase.Parameters.Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = lngfldPalletReportMinSize
                cmdDatabase.Parameters.Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = lngfldPalletReportMaxSize
                cmdDatabase.Parameters.Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = lngfldPalletReportBinCount
                cmdDatabase.Parameters.Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = lngfldPalletReportBinKG
                cmdDatabase.Parameters.Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = decfldPalletReportCostPriceKG
                cmdDatabase.Parameters.Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = decfldPalletReportSellPriceKG

                ' Execute the statement.
                cmdDatabase.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database referenced by the DataRow.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblPalletReport)
        ' Values are read from drRow by column name. A DBNull in a column is sent to the database
        ' as SQL NULL.
        Dim strSQL As String

        Try

            ' Generate SQL.
            strSQL = "UPDATE [tblPalletReport] SET [PalletReportID] = @PalletReportID" & _
             ", [fldPalletReportDestinationID] = @fldPalletReportDestinationID" & _
             ", [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID" & _
             ", [fldPalletReportProductID] = @fldPalletReportProductID" & _
             ", [fldPalletReportMinSize] = @fldPalletReportMinSize" & _
             ", [fldPalletReportMaxSize] = @fldPalletReportMaxSize" & _
             ", [fldPalletReportBinCount] = @fldPalletReportBinCount" & _
             ", [fldPalletReportBinKG] = @fldPalletReportBinKG" & _
             ", [fldPalletReportCostPriceKG] = @fldPalletReportCostPriceKG" & _
             ", [fldPalletReportSellPriceKG] = @fldPalletReportSellPriceKG" & _
             " WHERE [PalletReportID] = @PalletReportID"

            ' Create new database objects (command) based on existing connection.
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cmdDatabase As New SqlCommand(strSQL, scConnection)

                ' Add parameters to database command object.
                cmdDatabase.Parameters.Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = drRow("PalletReportID")
                cmdDatabase.Parameters.Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow("fldPalletReportDestinationID")
                cmdDatabase.Parameters.Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletReportSpeciesID")
                cmdDatabase.Parameters.Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow("fldPalletReportProductID")
                cmdDatabase.Parameters.Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMinSize")
                cmdDatabase.Parameters.Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMaxSize")
                cmdDatabase.Parameters.Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow("fldPalletReportBinCount")
                cmdDatabase.Parameters.Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow("fldPalletReportBinKG")
                cmdDatabase.Parameters.Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportCostPriceKG")
                cmdDatabase.Parameters.Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportSellPriceKG")

                ' Execute the statement.
                cmdDatabase.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        ' This follows the same field-list rules as the overload without a connection, but runs on
        ' the caller's open connection, which stays open afterwards. An empty parameter list
        ' leaves "SET " with nothing after it and fails the same way.
        Dim strSQL As String
        Dim aryFields As New List(Of String)

        Try

            ' List of fields and parameters.
            ' We use a single array of SQLParameter here (twin-parameters) as there is no possiblity the
            '  SQL field and value can go out of sync with .NET DB transactions.

            ' Build list of fields for SQL update.
            For Each sparam As SqlParameter In aspParams
                ' The placeholder must keep its '@' so that it stays a parameter and not a column
                ' reference.
                If Not sparam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                aryFields.Add("[" & sparam.ParameterName.TrimStart("@"c) & "] = " & sparam.ParameterName)
            Next

            ' Generate SQL.
            strSQL = "UPDATE [tblPalletReport] SET " & String.Join(", ", aryFields.ToArray()) & ""

            ' Create new database objects (command) based on existing connection.
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cmdDatabase As New SqlCommand(strSQL, scConnection)

                ' Add parameters to database command object.
                cmdDatabase.Parameters.AddRange(aspParams)

                ' Execute the statement.
                cmdDatabase.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal guidPalletReportID As System.Guid, _
     ByVal lngfldPalletReportDestinationID As Long, _
     ByVal lngfldPalletReportSpeciesID As Long, _
     ByVal lngfldPalletReportProductID As Long, _
     ByVal lngfldPalletReportMinSize As Long, _
     ByVal lngfldPalletReportMaxSize As Long, _
     ByVal lngfldPalletReportBinCount As Long, _
     ByVal lngfldPalletReportBinKG As Long, _
     ByVal decfldPalletReportCostPriceKG As Decimal, _
     ByVal decfldPalletReportSellPriceKG As Decimal)

        ' When scConnection has a pending transaction, SqlCommand requires that transaction on the
        ' command or ExecuteNonQuery throws InvalidOperationException. Passing stTransaction keeps
        ' this write inside the caller's commit or rollback.
        Dim strSQL As String

        Try

            ' Generate SQL.
            strSQL = "UPDATE [tblPalletReport] SET [PalletReportID] = @PalletReportID" & _
             ", [fldPalletReportDestinationID] = @fldPalletReportDestinationID" & _
             ", [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID" & _
             ", [fldPalletReportProductID] = @fldPalletReportProductID" & _
             ", [fldPalletReportMinSize] = @fldPalletReportMinSize" & _
             ", [fldPalletReportMaxSize] = @fldPalletReportMaxSize" & _
             ", [fldPalletReportBinCount] = @fldPalletReportBinCount" & _
             ", [fldPalletReportBinKG] = @fldPalletReportBinKG" & _
             ", [fldPalletReportCostPriceKG] = @fldPalletReportCostPriceKG" & _
             ", [fldPalletReportSellPriceKG] = @fldPalletReportSellPriceKG" & _
             " WHERE [PalletReportID] = @PalletReportID"

            ' Create new database objects (command) based on existing connection and transaction.
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cmdDatabase As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters to database command object.
                cmdDatabase.Parameters.Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = guidPalletReportID
                cmdDatabase.Parameters.Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = lngfldPalletReportDestinationID
                cmdDatabase.Parameters.Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = lngfldPalletReportSpeciesID
                cmdDatabase.Parameters.Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = lngfldPalletReportProductID
                cmdDatabase.Parameters.Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = lngfldPalletReportMinSize
                cmdDatabase.Parameters.Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = lngfldPalletReportMaxSize
                cmdDatabase.Parameters.Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = lngfldPalletReportBinCount
                cmdDatabase.Parameters.Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = lngfldPalletReportBinKG
                cmdDatabase.Parameters.Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = decfldPalletReportCostPriceKG
                cmdDatabase.Parameters.Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = decfldPalletReportSellPriceKG

                ' Execute the statement.
                cmdDatabase.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database referenced by the DataRow.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal drRow As clsDrtblPalletReport)

        ' This is the row-based form of the transaction overload. Commit and rollback stay with
        ' whoever owns stTransaction, and a failure here is only wrapped and rethrown, never
        ' rolled back.
        Dim strSQL As String

        Try

            ' Generate SQL.
            strSQL = "UPDATE [tblPalletReport] SET [PalletReportID] = @PalletReportID" & _
             ", [fldPalletReportDestinationID] = @fldPalletReportDestinationID" & _
             ", [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID" & _
             ", [fldPalletReportProductID] = @fldPalletReportProductID" & _
             ", [fldPalletReportMinSize] = @fldPalletReportMinSize" & _
             ", [fldPalletReportMaxSize] = @fldPalletReportMaxSize" & _
             ", [fldPalletReportBinCount] = @fldPalletReportBinCount" & _
             ", [fldPalletReportBinKG] = @fldPalletReportBinKG" & _
             ", [fldPalletReportCostPriceKG] = @fldPalletReportCostPriceKG" & _
             ", [fldPalletReportSellPriceKG] = @fldPalletReportSellPriceKG" & _
             " WHERE [PalletReportID] = @PalletReportID"

            ' Create new database objects (command) based on existing connection and transaction.
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cmdDatabase As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters to database command object.
                cmdDatabase.Parameters.Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = drRow("PalletReportID")
                cmdDatabase.Parameters.Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow("fldPalletReportDestinationID")
                cmdDatabase.Parameters.Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletReportSpeciesID")
                cmdDatabase.Parameters.Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow("fldPalletReportProductID")
                cmdDatabase.Parameters.Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMinSize")
                cmdDatabase.Parameters.Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMaxSize")
                cmdDatabase.Parameters.Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow("fldPalletReportBinCount")
                cmdDatabase.Parameters.Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow("fldPalletReportBinKG")
                cmdDatabase.Parameters.Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportCostPriceKG")
                cmdDatabase.Parameters.Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportSellPriceKG")

                ' Execute the statement.
                cmdDatabase.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        ' Field names are built as in the other ParamArray overloads. The command joins
        ' stTransaction, so these parameters are only applied for good if the caller commits.
        Dim strSQL As String
        Dim aryFields As New List(Of String)

        Try

            ' List of fields and parameters.
            ' We use a single array of SQLParameter here (twin-parameters) as there is no possiblity the
            '  SQL field and value can go out of sync with .NET DB transactions.

            ' Build list of fields for SQL update.
            For Each sparam As SqlParameter In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                aryFields.Add("[" & sparam.ParameterName.TrimStart("@"c) & "] = " & sparam.ParameterName)
            Next

            ' Generate SQL.
            strSQL = "UPDATE [tblPalletReport] SET " & String.Join(", ", aryFields.ToArray()) & ""

            ' Create new database objects (command) based on existing connection and transaction.
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cmdDatabase As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters to database command object.
                cmdDatabase.Parameters.AddRange(aspParams)

                ' Execute the statement.
                cmdDatabase.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " GetDataRow Methods "

    ''' <summary>
    ''' Returns a single DataRow.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtblPalletReport

        ' Without a filter this returns Nothing when the table is empty, otherwise the first row
        ' the query yields. There is no ORDER BY, so which row comes first is up to SQL Server.
        Dim dr As clsDrtblPalletReport = Nothing

        Try
            Dim strSQL As String = _
             "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Create new database objects (connection, command, adapter).
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cnDatabase As New SqlConnection(g_strConnectionString)
                ' Each call opens a fresh connection from g_strConnectionString, so it never takes
                ' part in a caller's transaction.
                cnDatabase.Open()
                Using cmdDatabase As New SqlCommand(strSQL, cnDatabase)
                    Using daDatabase As New SqlDataAdapter(cmdDatabase)

                        ' Execute SQL and fill data into row.
                        Using tbl As New clsDttblPalletReport
                            daDatabase.Fill(tbl)
                            ' Only row 0 is kept; any further rows are dropped without error.
                            If tbl.Rows.Count > 0 Then dr = DirectCast(tbl.Rows(0), clsDrtblPalletReport)
                        End Using

                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table ""tblPalletReport"": " & ex.Message, ex)
        End Try

        ' Return row.
        Return dr

    End Function

    ''' <summary>
    ''' Returns a single DataRow based on field values.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletReport

        ' Every parameter becomes an equality test, joined by AND. With @fldPalletReportSpeciesID
        ' and @fldPalletReportProductID this gives "WHERE [fldPalletReportSpeciesID] =
        ' @fldPalletReportSpeciesID AND [fldPalletReportProductID] = @fldPalletReportProductID".
        ' With no parameters no WHERE is added, and this behaves like the parameterless overload.
        Dim dr As clsDrtblPalletReport = Nothing

        Try
            Dim strSQL As String
            Dim arySQL As New List(Of String)

            ' Generate SQL.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' List of fields and parameters.
            ' We use a single array of SQLParameter here (twin-parameters) as there is no possiblity the
            '  SQL field and value can go out of sync with .NET DB transactions.

            ' Build SQL WHERE statement using fields.
            For Each sparam As SqlParameter In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                ' Trim strips '@' from both ends, unlike the TrimStart used in Update, so a
                ' trailing '@' is also dropped from the column name.
                arySQL.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
            Next
            ' The WHERE clause is added only when at least one parameter was given.
            If arySQL.Count > 0 Then strSQL &= " WHERE " & Join(arySQL.ToArray(), " AND ")

            ' Create new database objects (connection, command, adapter).
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cnDatabase As New SqlConnection(g_strConnectionString)
                cnDatabase.Open()
                Using cmdDatabase As New SqlCommand(strSQL, cnDatabase)

                    ' Add parameters.
                    cmdDatabase.Parameters.AddRange(aspParams)

                    Using daDatabase As New SqlDataAdapter(cmdDatabase)

                        ' Execute SQL and fill data into row.
                        Using tbl As New clsDttblPalletReport
                            daDatabase.Fill(tbl)
                            ' When several rows match, only the first is returned; when none
                            ' match, the result is Nothing.
                            If tbl.Rows.Count > 0 Then dr = DirectCast(tbl.Rows(0), clsDrtblPalletReport)
                        End Using

                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table ""tblPalletReport"": " & ex.Message, ex)
        End Try

        ' Return row.
        Return dr

    End Function

    ''' <summary>
    ''' Returns a single DataRow based on field values.
    ''' </summary>
    ''' <remarks>
    ''' This method uses LIKE expression for string parameters.
    ''' </remarks>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletReport

        ' LIKE is chosen from the runtime type of Value, not from the parameter's SqlDbType.
        ' Wildcards must be inside the value itself, so "AB%" matches any value that begins with
        ' "AB". A string with no wildcard matches much as "=" would.
        Dim dr As clsDrtblPalletReport = Nothing

        Try
            Dim strSQL As String
            Dim arySQL As New List(Of String)

            ' Generate SQL.
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' List of fields and parameters.
            ' We use a single array of SQLParameter here (twin-parameters) as there is no possiblity the
            '  SQL field and value can go out of sync with .NET DB transactions.

            ' Build SQL WHERE statement using fields.
            For Each sparam As SqlParameter In aspParams
                If Not sparam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                ' A Value that is still Nothing or DBNull is not a String, so it takes the "="
                ' branch.
                If TypeOf sparam.Value Is String Then
                    arySQL.Add("[" & sparam.ParameterName.Trim("@"c) & "] LIKE " & sparam.ParameterName)
                Else
                    arySQL.Add("[" & sparam.ParameterName.Trim("@"c) & "] = " & sparam.ParameterName)
                End If
            Next
            ' Mixed parameters combine under AND, so string patterns and exact values must all
            ' match on the same row.
            If arySQL.Count > 0 Then strSQL &= " WHERE " & Join(arySQL.ToArray(), " AND ")

            ' Create new database objects (connection, command, adapter).
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cnDatabase As New SqlConnection(g_strConnectionString)
                cnDatabase.Open()
                Using cmdDatabase As New SqlCommand(strSQL, cnDatabase)

                    ' Add parameters.
                    cmdDatabase.Parameters.AddRange(aspParams)

                    Using daDatabase As New SqlDataAdapter(cmdDatabase)

                        ' Execute SQL and fill data into row.
                        Using tbl As New clsDttblPalletReport
                            daDatabase.Fill(tbl)
                            If tbl.Rows.Count > 0 Then dr = DirectCast(tbl.Rows(0), clsDrtblPalletReport)
                        End Using

                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table ""tblPalletReport"": " & ex.Message, ex)
        End Try

        ' Return row.
        Return dr

    End Function

#End Region

#Region " GetDataTable Methods "

    ''' <summary>
    ''' Returns a single populated DataTable.
    ''' </summary>
    Friend Shared Function GetDataTable() As clsDttblPalletReport

        ' Returns every row with no ORDER BY, so the row order is whatever SQL Server yields. The
        ' table is not disposed here, and the caller owns it.
        Try
            Dim strSQL As String = _
             "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Create new database objects (connection, command, adapter).
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cnDatabase As New SqlConnection(g_strConnectionString)
                cnDatabase.Open()
                Using cmdDatabase As New SqlCommand(strSQL, cnDatabase)
                    Using daDatabase As New SqlDataAdapter(cmdDatabase)

                        ' Execute SQL and fill data into new table.
                        Dim tbl As New clsDttblPalletReport
                        daDatabase.Fill(tbl)

                        ' Return filled table.
                        GetDataTable = tbl

                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a populated DataTable sorted as directed.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblPalletReport

        ' strOrderBy is pasted into the SQL text rather than passed as a parameter, because ORDER
        ' BY columns cannot be parameters. The check allows only word characters, brackets,
        ' whitespace, commas and dots, so "[fldPalletReportBinKG] DESC, PalletReportID" passes,
        ' while any quote, semicolon, hyphen or parenthesis fails. The ArgumentException is raised
        ' inside Try, so the caller receives an ApplicationException whose InnerException is the
        ' ArgumentException.
        Try
            ' Accept only column names, brackets, commas and sort keywords in the sort expression.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ArgumentException("Invalid sort expression.", "strOrderBy")

            Dim strSQL As String = _
             "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletReportID]", strOrderBy)

            ' Create new database objects (connection, command, adapter).
            ' Added "Using" statements to ensure database objects are destroyed.
            Using cnDatabase As New SqlConnection(g_strConnectionString)
                cnDatabase.Open()
                Using cmdDatabase As New SqlCommand(strSQL, cnDatabase)
                    Using daDatabase As New SqlDataAdapter(cmdDatabase)

                        ' Execute SQL and fill data into new table.
                        Dim tbl As New clsDttblPalletReport
                        ' A column name that is not in the table still passes the check. It fails
                        ' here when Fill runs the query.
                        daDatabase.Fill(tbl)

                        ' Return filled table.
                        GetDataTableSort = tbl

                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Re-throw to calling object.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

End Class
