' Writes rows into the SQL Server table tblPalletReport through parameterised INSERT and UPDATE
' statements run with SqlClient. Each operation takes the ten column values either as typed
' arguments or by column name from a clsDrtblPalletReport row. Insert and InsertManualKeys each
' have three overloads: one opens and closes its own connection from g_strConnectionString, one
' runs on a connection the caller has already opened, and one also enlists the command in the
' caller's transaction. Update has two forms, and both open their own connection. Every method is
' Shared and keeps no state between calls, and every failure except a thread abort reaches the
' caller as an ApplicationException wrapping the original error.
Partial Friend NotInheritable Class clsDbtblPalletReport

    ''' <summary>
    ''' Self-contained insert: opens a fresh connection, runs one INSERT and disposes everything
    ''' before returning, so each call commits on its own when it succeeds. The caller supplies
    ''' PalletReportID; nothing here generates a key.
    ''' </summary>
    Friend Shared Sub Insert(guidPalletReportID As Guid, lngfldPalletReportDestinationID As Long, lngfldPalletReportSpeciesID As Long, lngfldPalletReportProductID As Long, lngfldPalletReportMinSize As Long, lngfldPalletReportMaxSize As Long, lngfldPalletReportBinCount As Long, lngfldPalletReportBinKG As Long, decfldPalletReportCostPriceKG As Decimal, decfldPalletReportSellPriceKG As Decimal)
        'Purpose: 	Insert record to table tblPalletReport
        'Inputs:	Field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Insert"

        ' Everything from building the SQL through execution sits inside this Try, so any failure,
        ' including a failed Open, is reported by the Catch below with strName and the table name
        ' in the message.
        Try
            ' Column values travel as @-parameters rather than being concatenated into the text,
            ' so characters such as quotes in values cannot change the statement. Each parameter
            ' name here must match one .Add call below.
            Dim strSQL As String = "INSERT INTO [tblPalletReport] (" & _
                "[PalletReportID], " & _
                "[fldPalletReportDestinationID], " & _
                "[fldPalletReportSpeciesID], " & _
                "[fldPalletReportProductID], " & _
                "[fldPalletReportMinSize], " & _
                "[fldPalletReportMaxSize], " & _
                "[fldPalletReportBinCount], " & _
                "[fldPalletReportBinKG], " & _
                "[fldPalletReportCostPriceKG], " & _
                "[fldPalletReportSellPriceKG]" & _
                ") VALUES (" & _
                "@PalletReportID, " & _
                "@fldPalletReportDestinationID, " & _
                "@fldPalletReportSpeciesID, " & _
                "@fldPalletReportProductID, " & _
                "@fldPalletReportMinSize, " & _
                "@fldPalletReportMaxSize, " & _
                "@fldPalletReportBinCount, " & _
                "@fldPalletReportBinKG, " & _
                "@fldPalletReportCostPriceKG, " & _
                "@fldPalletReportSellPriceKG)"

            ' The Using blocks dispose the command and connection even when ExecuteNonQuery
            ' throws, which closes the connection; the explicit Close below runs only on the
            ' success path.
            Using scCnDb As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                ' Open runs before the command is built, so a bad connection string or an
                ' unreachable server fails here and is wrapped by the Catch.
                scCnDb.Open()
                Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scCnDb)
                    With cmdDb.Parameters
                        ' Parameter types are declared explicitly rather than inferred:
                        ' UniqueIdentifier for the Guid key, BigInt for each Long and Decimal for
                        ' the two prices.
                        .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = guidPalletReportID
                        ' BigInt covers the full Long range, -9,223,372,036,854,775,808 to
                        ' 9,223,372,036,854,775,807, so the parameter never truncates an argument;
                        ' the column definition decides what the server accepts.
                        .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = lngfldPalletReportDestinationID
                        .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = lngfldPalletReportSpeciesID
                        .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = lngfldPalletReportProductID
                        .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = lngfldPalletReportMinSize
                        .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = lngfldPalletReportMaxSize
                        .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = lngfldPalletReportBinCount
                        .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = lngfldPalletReportBinKG
                        ' No Precision or Scale is set on the Decimal parameters, so SqlClient
                        ' takes them from each value supplied; the column's own definition then
                        ' decides how the stored value is rounded or whether it fits.
                        .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = decfldPalletReportCostPriceKG
                        .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = decfldPalletReportSellPriceKG
                    End With
                    ' The returned row count is discarded. A row the server rejects, for example
                    ' through a constraint the table enforces, raises a SqlException, which the
                    ' Catch wraps.
                    cmdDb.ExecuteNonQuery()
                End Using
                scCnDb.Close()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged so that a thread abort keeps its own
            ' type instead of being wrapped as an ApplicationException by the general handler
            ' below.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so callers can still read the
            ' SqlException details. The message is strName, then the table name, then the inner
            ' message.
            Throw New System.ApplicationException(strName & ": Error inserting record to table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same self-connecting insert, but the ten values are read from drRow by column name instead
    ''' of being passed as typed arguments. Each Item value goes to its parameter as an Object, so
    ''' its runtime type must convert to the declared SqlDbType. Any Item that returns DBNull.Value
    ''' is sent as SQL NULL.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(drRow As clsDbtblPalletReport.clsDrtblPalletReport)
        'Purpose: 	Insert record to table tblPalletReport
        'Inputs:	Field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Insert"

        ' Reading drRow happens inside this Try, so an exception raised by Item is wrapped the
        ' same way as a database error.
        Try
            Dim strSQL As String = "INSERT INTO [tblPalletReport] (" & _
                "[PalletReportID], " & _
                "[fldPalletReportDestinationID], " & _
                "[fldPalletReportSpeciesID], " & _
                "[fldPalletReportProductID], " & _
                "[fldPalletReportMinSize], " & _
                "[fldPalletReportMaxSize], " & _
                "[fldPalletReportBinCount], " & _
                "[fldPalletReportBinKG], " & _
                "[fldPalletReportCostPriceKG], " & _
                "[fldPalletReportSellPriceKG]" & _
                ") VALUES (" & _
                "@PalletReportID, " & _
                "@fldPalletReportDestinationID, " & _
                "@fldPalletReportSpeciesID, " & _
                "@fldPalletReportProductID, " & _
                "@fldPalletReportMinSize, " & _
                "@fldPalletReportMaxSize, " & _
                "@fldPalletReportBinCount, " & _
                "@fldPalletReportBinKG, " & _
                "@fldPalletReportCostPriceKG, " & _
                "@fldPalletReportSellPriceKG)"

            Using scCnDb As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scCnDb.Open()
                Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scCnDb)
                    With cmdDb.Parameters
                        ' Each Item value is converted to the parameter's SqlDbType when the
                        ' command executes, not at this assignment, so a value of the wrong type
                        ' fails at ExecuteNonQuery.
                        .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = drRow.Item("PalletReportID")
                        .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportDestinationID")
                        .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportSpeciesID")
                        .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportProductID")
                        .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMinSize")
                        .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMaxSize")
                        .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinCount")
                        .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinKG")
                        .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportCostPriceKG")
                        .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportSellPriceKG")
                    End With
                    cmdDb.ExecuteNonQuery()
                End Using
                ' Reached only when the insert succeeded; on failure the enclosing Using disposes
                ' the connection, and that closes it.
                scCnDb.Close()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException(strName & ": Error inserting record to table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert on a connection the caller owns: it must already be open, and this method neither
    ''' opens nor closes it, so several calls can share one connection. SqlClient refuses a command
    ''' without its Transaction set when the connection has a pending local transaction, so in that
    ''' case use the overload that takes stTransaction.
    ''' </summary>
    Friend Shared Sub Insert(scConnection As System.Data.SqlClient.SqlConnection, guidPalletReportID As Guid, lngfldPalletReportDestinationID As Long, lngfldPalletReportSpeciesID As Long, lngfldPalletReportProductID As Long, lngfldPalletReportMinSize As Long, lngfldPalletReportMaxSize As Long, lngfldPalletReportBinCount As Long, lngfldPalletReportBinKG As Long, decfldPalletReportCostPriceKG As Decimal, decfldPalletReportSellPriceKG As Decimal)
        'Purpose: 	Insert record to table tblPalletReport
        'Inputs:	Db connection object, field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Insert"

        Try
            ' Same statement text as the self-connecting Insert; the two must stay in step if
            ' columns change.
            Dim strSQL As String = "INSERT INTO [tblPalletReport] (" & _
                "[PalletReportID], " & _
                "[fldPalletReportDestinationID], " & _
                "[fldPalletReportSpeciesID], " & _
                "[fldPalletReportProductID], " & _
                "[fldPalletReportMinSize], " & _
                "[fldPalletReportMaxSize], " & _
                "[fldPalletReportBinCount], " & _
                "[fldPalletReportBinKG], " & _
                "[fldPalletReportCostPriceKG], " & _
                "[fldPalletReportSellPriceKG]" & _
                ") VALUES (" & _
                "@PalletReportID, " & _
                "@fldPalletReportDestinationID, " & _
                "@fldPalletReportSpeciesID, " & _
                "@fldPalletReportProductID, " & _
                "@fldPalletReportMinSize, " & _
                "@fldPalletReportMaxSize, " & _
                "@fldPalletReportBinCount, " & _
                "@fldPalletReportBinKG, " & _
                "@fldPalletReportCostPriceKG, " & _
                "@fldPalletReportSellPriceKG)"

            ' Only the command is disposed here; scConnection stays open for the caller.
            Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                With cmdDb.Parameters
                    .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = guidPalletReportID
                    .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = lngfldPalletReportDestinationID
                    .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = lngfldPalletReportSpeciesID
                    .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = lngfldPalletReportProductID
                    .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = lngfldPalletReportMinSize
                    .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = lngfldPalletReportMaxSize
                    .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = lngfldPalletReportBinCount
                    .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = lngfldPalletReportBinKG
                    .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = decfldPalletReportCostPriceKG
                    .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = decfldPalletReportSellPriceKG
                End With
                ' If scConnection is not open, this call throws InvalidOperationException, and the
                ' caller receives it wrapped as an ApplicationException.
                cmdDb.ExecuteNonQuery()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException(strName & ": Error inserting record to table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' InsertManualKeys on a caller-owned open connection. Values come from drRow by column name,
    ''' and the caller keeps control of when the connection opens and closes.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(scConnection As System.Data.SqlClient.SqlConnection, drRow As clsDbtblPalletReport.clsDrtblPalletReport)
        'Purpose: 	Insert record to table tblPalletReport
        'Inputs:	Db connection object, field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Insert"

        Try
            Dim strSQL As String = "INSERT INTO [tblPalletReport] (" & _
                "[PalletReportID], " & _
                "[fldPalletReportDestinationID], " & _
                "[fldPalletReportSpeciesID], " & _
                "[fldPalletReportProductID], " & _
                "[fldPalletReportMinSize], " & _
                "[fldPalletReportMaxSize], " & _
                "[fldPalletReportBinCount], " & _
                "[fldPalletReportBinKG], " & _
                "[fldPalletReportCostPriceKG], " & _
                "[fldPalletReportSellPriceKG]" & _
                ") VALUES (" & _
                "@PalletReportID, " & _
                "@fldPalletReportDestinationID, " & _
                "@fldPalletReportSpeciesID, " & _
                "@fldPalletReportProductID, " & _
                "@fldPalletReportMinSize, " & _
                "@fldPalletReportMaxSize, " & _
                "@fldPalletReportBinCount, " & _
                "@fldPalletReportBinKG, " & _
                "@fldPalletReportCostPriceKG, " & _
                "@fldPalletReportSellPriceKG)"

            ' Bound to scConnection with no transaction, so it has the same restriction as the
            ' other connection-only overload when a local transaction is pending.
            Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                With cmdDb.Parameters
                    .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = drRow.Item("PalletReportID")
                    .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportDestinationID")
                    .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportSpeciesID")
                    .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportProductID")
                    .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMinSize")
                    .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMaxSize")
                    .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinCount")
                    .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinKG")
                    .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportCostPriceKG")
                    .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportSellPriceKG")
                End With
                cmdDb.ExecuteNonQuery()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException(strName & ": Error inserting record to table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional insert: the command is enlisted in stTransaction, which must belong to
    ''' scConnection. Other sessions see the row, and it becomes durable, only after the caller
    ''' commits, and a rollback removes it. This method neither commits nor rolls back, so after
    ''' catching the ApplicationException the caller decides what happens to the transaction.
    ''' </summary>
    Friend Shared Sub Insert(scConnection As System.Data.SqlClient.SqlConnection, stTransaction As System.data.sqlclient.SQLTransaction, guidPalletReportID As Guid, lngfldPalletReportDestinationID As Long, lngfldPalletReportSpeciesID As Long, lngfldPalletReportProductID As Long, lngfldPalletReportMinSize As Long, lngfldPalletReportMaxSize As Long, lngfldPalletReportBinCount As Long, lngfldPalletReportBinKG As Long, decfldPalletReportCostPriceKG As Decimal, decfldPalletReportSellPriceKG As Decimal)
        'Purpose: 	Insert record to table tblPalletReport
        'Inputs:	Db connection object, field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Insert"

        Try
            Dim strSQL As String = "INSERT INTO [tblPalletReport] (" & _
                "[PalletReportID], " & _
                "[fldPalletReportDestinationID], " & _
                "[fldPalletReportSpeciesID], " & _
                "[fldPalletReportProductID], " & _
                "[fldPalletReportMinSize], " & _
                "[fldPalletReportMaxSize], " & _
                "[fldPalletReportBinCount], " & _
                "[fldPalletReportBinKG], " & _
                "[fldPalletReportCostPriceKG], " & _
                "[fldPalletReportSellPriceKG]" & _
                ") VALUES (" & _
                "@PalletReportID, " & _
                "@fldPalletReportDestinationID, " & _
                "@fldPalletReportSpeciesID, " & _
                "@fldPalletReportProductID, " & _
                "@fldPalletReportMinSize, " & _
                "@fldPalletReportMaxSize, " & _
                "@fldPalletReportBinCount, " & _
                "@fldPalletReportBinKG, " & _
                "@fldPalletReportCostPriceKG, " & _
                "@fldPalletReportSellPriceKG)"

            ' Passing stTransaction to the constructor sets cmdDb.Transaction. SqlClient throws at
            ' execution if that transaction belongs to another connection or has already
            ' completed.
            Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                With cmdDb.Parameters
                    .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = guidPalletReportID
                    .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = lngfldPalletReportDestinationID
                    .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = lngfldPalletReportSpeciesID
                    .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = lngfldPalletReportProductID
                    .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = lngfldPalletReportMinSize
                    .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = lngfldPalletReportMaxSize
                    .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = lngfldPalletReportBinCount
                    .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = lngfldPalletReportBinKG
                    .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = decfldPalletReportCostPriceKG
                    .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = decfldPalletReportSellPriceKG
                End With
                ' Success here only means the row is pending inside stTransaction; nothing is
                ' final until the caller commits.
                cmdDb.ExecuteNonQuery()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException(strName & ": Error inserting record to table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional form of InsertManualKeys: reads values from drRow as the other
    ''' InsertManualKeys overloads do and runs inside stTransaction on scConnection, leaving commit
    ''' or rollback to the caller.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(scConnection As System.Data.SqlClient.SqlConnection, stTransaction As System.data.sqlclient.SQLTransaction, drRow As clsDbtblPalletReport.clsDrtblPalletReport)
        'Purpose: 	Insert record to table tblPalletReport
        'Inputs:	Db connection object, field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Insert"

        Try
            Dim strSQL As String = "INSERT INTO [tblPalletReport] (" & _
                "[PalletReportID], " & _
                "[fldPalletReportDestinationID], " & _
                "[fldPalletReportSpeciesID], " & _
                "[fldPalletReportProductID], " & _
                "[fldPalletReportMinSize], " & _
                "[fldPalletReportMaxSize], " & _
                "[fldPalletReportBinCount], " & _
                "[fldPalletReportBinKG], " & _
                "[fldPalletReportCostPriceKG], " & _
                "[fldPalletReportSellPriceKG]" & _
                ") VALUES (" & _
                "@PalletReportID, " & _
                "@fldPalletReportDestinationID, " & _
                "@fldPalletReportSpeciesID, " & _
                "@fldPalletReportProductID, " & _
                "@fldPalletReportMinSize, " & _
                "@fldPalletReportMaxSize, " & _
                "@fldPalletReportBinCount, " & _
                "@fldPalletReportBinKG, " & _
                "@fldPalletReportCostPriceKG, " & _
                "@fldPalletReportSellPriceKG)"

            ' Same transaction binding as the typed transactional Insert, so stTransaction must
            ' still be active and belong to scConnection.
            Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                With cmdDb.Parameters
                    .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = drRow.Item("PalletReportID")
                    .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportDestinationID")
                    .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportSpeciesID")
                    .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportProductID")
                    .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMinSize")
                    .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMaxSize")
                    .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinCount")
                    .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinKG")
                    .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportCostPriceKG")
                    .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportSellPriceKG")
                End With
                cmdDb.ExecuteNonQuery()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException(strName & ": Error inserting record to table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites all ten columns of the row whose PalletReportID equals guidPalletReportID, using
    ''' its own connection. Every column is overwritten, so callers must pass the current value of
    ''' any field they mean to keep.
    ''' </summary>
    Friend Shared Sub Update(guidPalletReportID As Guid, lngfldPalletReportDestinationID As Long, lngfldPalletReportSpeciesID As Long, lngfldPalletReportProductID As Long, lngfldPalletReportMinSize As Long, lngfldPalletReportMaxSize As Long, lngfldPalletReportBinCount As Long, lngfldPalletReportBinKG As Long, decfldPalletReportCostPriceKG As Decimal, decfldPalletReportSellPriceKG As Decimal)
        'Purpose: 	Update record in table tblPalletReport
        'Inputs:	Field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Update"

        Try
            ' PalletReportID appears in both SET and WHERE with the same parameter, so the key is
            ' assigned the value it was matched on and never changes. Only the other nine columns
            ' take new values.
            Dim strSQL As String = "UPDATE [tblPalletReport] " & _
                "SET " & _
                "[PalletReportID] = @PalletReportID, " & _
                "[fldPalletReportDestinationID] = @fldPalletReportDestinationID, " & _
                "[fldPalletReportSpeciesID] = @fldPalletReportSpeciesID, " & _
                "[fldPalletReportProductID] = @fldPalletReportProductID, " & _
                "[fldPalletReportMinSize] = @fldPalletReportMinSize, " & _
                "[fldPalletReportMaxSize] = @fldPalletReportMaxSize, " & _
                "[fldPalletReportBinCount] = @fldPalletReportBinCount, " & _
                "[fldPalletReportBinKG] = @fldPalletReportBinKG, " & _
                "[fldPalletReportCostPriceKG] = @fldPalletReportCostPriceKG, " & _
                "[fldPalletReportSellPriceKG] = @fldPalletReportSellPriceKG " & _
                "WHERE [PalletReportID] = @PalletReportID"

            ' Runs on its own connection with no outer transaction, so the update commits as soon
            ' as ExecuteNonQuery succeeds.
            Using scCnDb As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scCnDb.Open()
                Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scCnDb)
                    With cmdDb.Parameters
                        .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = guidPalletReportID
                        .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = lngfldPalletReportDestinationID
                        .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = lngfldPalletReportSpeciesID
                        .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = lngfldPalletReportProductID
                        .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = lngfldPalletReportMinSize
                        .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = lngfldPalletReportMaxSize
                        .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = lngfldPalletReportBinCount
                        .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = lngfldPalletReportBinKG
                        .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = decfldPalletReportCostPriceKG
                        .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = decfldPalletReportSellPriceKG
                    End With
                    ' The affected-row count is discarded. A guidPalletReportID that matches no
                    ' row finishes without error and changes nothing; if several rows shared the
                    ' ID, all of them would get the same values.
                    cmdDb.ExecuteNonQuery()
                End Using
                scCnDb.Close()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The Update name and the word updating let the message text show which operation
            ' failed, unlike the insert messages.
            Throw New System.ApplicationException(strName & ": Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row-driven update: the key in the WHERE clause is drRow.Item("PalletReportID"), so the row
    ''' must carry the key of the database record to change. The other nine columns are copied from
    ''' drRow by name and overwrite the stored values.
    ''' </summary>
    Friend Shared Sub Update(drRow As clsDbtblPalletReport.clsDrtblPalletReport)
        'Purpose: 	Update record in table tblPalletReport
        'Inputs:	Field values
        'Returns:	Nothing

        Const strName As String = "clsDbtblPalletReport.Update"

        Try
            ' Identical to the typed Update statement; both must change together if the table's
            ' columns change.
            Dim strSQL As String = "UPDATE [tblPalletReport] " & _
                "SET " & _
                "[PalletReportID] = @PalletReportID, " & _
                "[fldPalletReportDestinationID] = @fldPalletReportDestinationID, " & _
                "[fldPalletReportSpeciesID] = @fldPalletReportSpeciesID, " & _
                "[fldPalletReportProductID] = @fldPalletReportProductID, " & _
                "[fldPalletReportMinSize] = @fldPalletReportMinSize, " & _
                "[fldPalletReportMaxSize] = @fldPalletReportMaxSize, " & _
                "[fldPalletReportBinCount] = @fldPalletReportBinCount, " & _
                "[fldPalletReportBinKG] = @fldPalletReportBinKG, " & _
                "[fldPalletReportCostPriceKG] = @fldPalletReportCostPriceKG, " & _
                "[fldPalletReportSellPriceKG] = @fldPalletReportSellPriceKG " & _
                "WHERE [PalletReportID] = @PalletReportID"

            Using scCnDb As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scCnDb.Open()
                Using cmdDb As New System.Data.SqlClient.SqlCommand(strSQL, scCnDb)
                    With cmdDb.Parameters
                        ' This one value feeds both the SET and the WHERE clause, because the
                        ' statement refers to @PalletReportID twice.
                        .Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = drRow.Item("PalletReportID")
                        .Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportDestinationID")
                        .Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportSpeciesID")
                        .Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportProductID")
                        .Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMinSize")
                        .Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportMaxSize")
                        .Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinCount")
                        .Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow.Item("fldPalletReportBinKG")
                        .Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportCostPriceKG")
                        .Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow.Item("fldPalletReportSellPriceKG")
                    End With
                    ' As in the typed Update, no match is not treated as an error.
                    cmdDb.ExecuteNonQuery()
                End Using
                ' Reached only on success; after an exception the Using block closes the
                ' connection through Dispose.
                scCnDb.Close()
            End Using
        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException(strName & ": Error updating record in table ""tblPalletReport"": " & ex.Message, ex)
        End Try
    End Sub

End Class
