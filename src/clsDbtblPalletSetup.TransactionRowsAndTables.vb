Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions


Partial Friend NotInheritable Class clsDbtblPalletSetup
#Region "Read Data"

    '*********************************************************************
    '* GetDataRow
    '*
    '*
    '* Remarks    : This method returns a single data row from table tblPalletSetup
    '*
    '* Returns    : Returns an instance of clsDrtblPalletSetup, if the table
    '*              contains at least one row. Otherwise nothing is
    '*              returned.
    '*
    '*********************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrtblPalletSetup

        ' This stays Nothing when the table has no rows. Failures never return Nothing; they
        ' always leave as an exception, so Nothing means only "no row".
        Dim drData As clsDrtblPalletSetup = Nothing

        ' Every failure except a thread abort leaves as a new ApplicationException. The original
        ' exception is its InnerException, and the original message is appended to its message.
        Try

            ' The statement reads the whole table even though only the first row is kept. Because
            ' there is no ORDER BY, the server decides which row comes first, and that row may
            ' differ between calls.
            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    Using dtData As New clsDttblPalletSetup()

                        ' Fill the datatable with data from tblPalletSetup
                        sdaAdapter.Fill(dtData)

                        ' Check that we got data back
                        If (dtData.Rows.Count > 0) Then

                            ' We got data so copy the data row to the return value
                            drData = DirectCast(dtData.Rows(0), clsDrtblPalletSetup)

                        End If

                    End Using

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception

            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return drData

    End Function


    '*********************************************************************
    '* GetDataRow
    '*
    '*
    '* Parameters : aspParams (System.Data.SqlClient.SqlParameter())
    '*               - An array of SqlParameter objects which will be
    '*                 used in the WHERE clause. Individual columns
    '*                 on tblPalletSetup can be addressed by using the column
    '*                 names as parameter names.
    '*                 Each SqlParameter object added to the collection
    '*                 is automatically bound to a column on tblPalletSetup based on
    '*                 its name. The column name is determined as the
    '*                 substring following the '@' character in the
    '*                 ParameterName attribute.
    '*
    '* Remarks    : This function returns the first data row from tblPalletSetup
    '*              filtered on one or more of the column values. The columns are compared
    '*              against the incoming parameter values using the correct equality
    '*              operator when constructing the WHERE clause.
    '*
    '* Returns    : Returns an instance of clsDrtblPalletSetup, if the table
    '*              contains at least one matching row. Otherwise nothing is
    '*              returned.
    '*
    '*********************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletSetup

        ' This stays Nothing when no row matches, or when the table is empty and no parameters
        ' were given. Failures always throw instead.
        Dim drData As clsDrtblPalletSetup = Nothing

        ' A missing '@' and a server error both reach the caller as an ApplicationException that
        ' wraps the original exception.
        Try

            Dim strWhereConditions As New List(Of String)()
            Dim strSQL As String
            Dim spCurrent As SqlParameter

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Add the where clause
            For Each spCurrent In aspParams
                ' Check for valid parameter name
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    ' The name is checked before any SQL is sent. This exception is raised inside
                    ' the Try, so the general catch below wraps it, and the message reaches the
                    ' caller after the method prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' The column name is the parameter name with every leading and trailing '@'
                ' removed. It goes into the SQL text inside brackets, so the parameter name alone
                ' decides which column is filtered. Example: "@PalletSetupBins" gives
                ' "[PalletSetupBins] = @PalletSetupBins". A name that is not a column of
                ' tblPalletSetup makes the server reject the statement, and that error comes back
                ' wrapped by the general catch below.
                strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)

            Next
            ' An empty array adds no WHERE clause, and every row is read. A call with only the
            ' connection and transaction picks the overload without parameters instead, so this
            ' path is reached only when an empty array is passed explicitly.
            If (strWhereConditions.Count > 0) Then
                ' The conditions are joined with AND, so a row must match every parameter. Two
                ' parameters give, for example, "WHERE [PalletSetupSpecies] = @PalletSetupSpecies
                ' AND [PalletSetupDestination] = @PalletSetupDestination".
                strSQL = strSQL & " WHERE " & Join(strWhereConditions.ToArray(), " AND ")

            End If

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same parameter objects whose names built the WHERE text are bound here, so
                ' every placeholder gets its value. A SqlParameter can belong to only one
                ' parameter collection, so objects already added to another command cannot be
                ' passed in. A repeated name adds a second condition and a second parameter with
                ' that name, and the server rejects this as a duplicate declaration.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    Using dtData As New clsDttblPalletSetup()

                        ' Fill the datatable with data from tblPalletSetup
                        sdaAdapter.Fill(dtData)

                        ' Check that we got data back
                        If (dtData.Rows.Count > 0) Then

                            ' We got data so copy the data row to the return value
                            drData = DirectCast(dtData.Rows(0), clsDrtblPalletSetup)

                        End If

                    End Using

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception

            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return drData

    End Function


    '*********************************************************************
    '* GetDataRowLike
    '*
    '*
    '* Parameters : aspParams (System.Data.SqlClient.SqlParameter())
    '*               - An array of SqlParameter objects which will be
    '*                 used in the WHERE clause. Individual columns
    '*                 on tblPalletSetup can be addressed by using the column
    '*                 names as parameter names.
    '*                 Each SqlParameter object added to the collection
    '*                 is automatically bound to a column on tblPalletSetup based on
    '*                 its name. The column name is determined as the
    '*                 substring following the '@' character in the
    '*                 ParameterName attribute.
    '*
    '* Remarks    : This function returns the first data row from tblPalletSetup
    '*              filtered on one or more of the column values. The columns are compared
    '*              against the incoming parameter values using the correct 'LIKE'
    '*              operator for string columns and the correct equality operator for
    '*              other columns when constructing the WHERE clause.
    '*
    '* Returns    : Returns an instance of clsDrtblPalletSetup, if the table
    '*              contains at least one matching row. Otherwise nothing is
    '*              returned.
    '*
    '*********************************************************************
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletSetup

        ' This stays Nothing when no row matches. Only string values are pattern-matched; all
        ' other values must be equal.
        Dim drData As clsDrtblPalletSetup = Nothing

        ' Errors from this method carry the same "clsDbtblPalletSetup.GetDataRow" message prefix
        ' as the equality overloads.
        Try

            Dim strWhereConditions As New List(Of String)()
            Dim strSQL As String
            Dim spCurrent As SqlParameter

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Add the where clause
            For Each spCurrent In aspParams
                ' Check for valid parameter name
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    ' This is checked before any SQL is sent, and the general catch below wraps
                    ' it.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' LIKE is chosen by the .NET type of Value alone, not by the column type or the
                ' parameter's SqlDbType. A Value of Nothing or DBNull is not a String and gets
                ' "=", which matches no row under the default ANSI_NULLS setting. Wildcards such
                ' as % and _ must be in the value itself; without them LIKE compares the whole
                ' value.
                If (TypeOf spCurrent.Value Is String) Then
                    strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Values of every type other than String, including Nothing, are compared for
                    ' equality.
                    strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If

            Next
            ' With no parameters, every row is read, and the first row the server returns is used.
            If (strWhereConditions.Count > 0) Then
                strSQL = strSQL & " WHERE " & Join(strWhereConditions.ToArray(), " AND ")

            End If

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameters are bound after the WHERE text has been built from the same
                ' names, so each LIKE or "=" placeholder has its value.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    Using dtData As New clsDttblPalletSetup()

                        ' Fill the datatable with data from tblPalletSetup
                        sdaAdapter.Fill(dtData)

                        ' Check that we got data back
                        If (dtData.Rows.Count > 0) Then

                            ' We got data so copy the data row to the return value
                            drData = DirectCast(dtData.Rows(0), clsDrtblPalletSetup)

                        End If

                    End Using

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception

            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return drData

    End Function

    '*********************************************************************
    '* GetDataRow
    '*
    '* Parameters : scConnection (System.Data.SqlClient.SqlConnection)
    '*               - An open SqlConnection
    '*
    '*              stTransaction (System.Data.SqlClient.SqlTransaction)
    '*               - A valid object reference if the command
    '*                 should execute as part of a transaction.
    '*                 Otherwise Nothing (VB.NET) or null (C#)
    '*
    '*              intPalletSetupSpecies (System.Int32)
    '*               - Value for PalletSetupSpecies to use when retrieving data.
    '*
    '*              intPalletSetupDestination (System.Int32)
    '*               - Value for PalletSetupDestination to use when retrieving data.
    '*
    '* Remarks    : This function retrieves the first row from tblPalletSetup
    '*              matching the specified species and destination.
    '*
    '* Returns    : Returns an instance of clsDrtblPalletSetup, if the table
    '*              contains at least one matching row. Otherwise nothing is
    '*              returned.
    '*
    '*********************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32) As clsDrtblPalletSetup

        ' Species and destination must both match. If several rows share the same pair, the server
        ' decides which one comes first, because the query has no ORDER BY. The result is Nothing
        ' when no row matches.
        Dim drData As clsDrtblPalletSetup = Nothing

        Try

            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup] " & _
                     "WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the specified parameter values for species and destination
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                ' AddWithValue infers SqlDbType.Int from the Int32 arguments. The names must match
                ' the placeholders in the WHERE text exactly, or the server reports an undeclared
                ' variable.
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    Using dtData As New clsDttblPalletSetup()

                        ' Fill the datatable with data from tblPalletSetup
                        sdaAdapter.Fill(dtData)

                        ' Check that we got data back
                        If (dtData.Rows.Count > 0) Then

                            ' We got data so copy the data row to the return value
                            drData = DirectCast(dtData.Rows(0), clsDrtblPalletSetup)

                        End If

                    End Using

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception

            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return drData

    End Function


    '*********************************************************************
    '* GetDataTable
    '*
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblPalletSetup

        ' Unlike GetDataRow, this method does not dispose the table; it hands the table to the
        ' caller, who owns it from then on. An empty result gives an empty table, never Nothing.
        Dim dtData As clsDttblPalletSetup

        ' On failure nothing is returned; the exception is wrapped and thrown, so a returned table
        ' always comes from a completed Fill.
        Try

            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function

    '*********************************************************************
    '* GetDataTableSort
    '*
    '*
    '* Parameters : strOrderBy (System.String)
    '*               - Specifies how the returned data should be sorted
    '*                 when retrieved from database.
    '*                 Pass an empty string or nothing (VB.NET) or null
    '*                 (C#) if the data doesn't need to be sorted.
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup
    '*              optionally sorted according to the strOrderBy parameter.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblPalletSetup

        ' An invalid strOrderBy throws inside this Try before the command is created. It reaches
        ' the caller wrapped under the GetDataTable prefix.
        Dim dtData As clsDttblPalletSetup

        Try

            ' OrderByClause adds its own leading space, so it can follow "[tblPalletSetup]"
            ' directly.
            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]" & OrderByClause(strOrderBy)

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function


    '*********************************************************************
    '* GetDataTable
    '*
    '*
    '* Parameters : aspParams (System.Data.SqlClient.SqlParameter())
    '*               - An array of SqlParameter objects which will be
    '*                 used in the WHERE clause. Individual columns
    '*                 on tblPalletSetup can be addressed by using the column
    '*                 names as parameter names.
    '*                 Each SqlParameter object added to the collection
    '*                 is automatically bound to a column on tblPalletSetup based on
    '*                 its name. The column name is determined as the
    '*                 substring following the '@' character in the
    '*                 ParameterName attribute.
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup
    '*              filtered on one or more of the column values. The columns are compared
    '*              against the incoming parameter values using the correct equality
    '*              operator when constructing the WHERE clause.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup filtered
    '*              on the specified column values.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup

        ' This returns an empty table, not Nothing, when no row matches. The caller owns the
        ' returned table.
        Dim dtData As clsDttblPalletSetup

        Try

            Dim strWhereConditions As New List(Of String)()
            Dim strSQL As String
            Dim spCurrent As SqlParameter

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Add the where clause
            For Each spCurrent In aspParams
                ' Check for valid parameter name
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    ' This is checked before any SQL is sent, and the general catch below wraps it
                    ' under the GetDataTable prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Here every value, strings included, is compared for equality; GetDataTableLike
                ' is the variant that uses LIKE for strings.
                strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)

            Next
            If (strWhereConditions.Count > 0) Then
                strSQL = strSQL & " WHERE " & Join(strWhereConditions.ToArray(), " AND ")

            End If

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Each SqlParameter passed in must not already belong to another command's
                ' parameter collection.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function

    '*********************************************************************
    '* GetDataTableSort
    '*
    '*
    '* Parameters : strOrderBy (System.String)
    '*               - Specifies how the returned data should be sorted
    '*                 when retrieved from database.
    '*                 Pass an empty string or nothing (VB.NET) or null
    '*                 (C#) if the data doesn't need to be sorted.
    '*
    '*              aspParams (System.Data.SqlClient.SqlParameter())
    '*               - An array of SqlParameter objects which will be
    '*                 used in the WHERE clause. Individual columns
    '*                 on tblPalletSetup can be addressed by using the column
    '*                 names as parameter names.
    '*                 Each SqlParameter object added to the collection
    '*                 is automatically bound to a column on tblPalletSetup based on
    '*                 its name. The column name is determined as the
    '*                 substring following the '@' character in the
    '*                 ParameterName attribute.
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup
    '*              filtered on one or more of the column values
    '*              optionally sorted according to the strOrderBy parameter.
    '*              The columns are compared
    '*              against the incoming parameter values using the correct equality
    '*              operator when constructing the WHERE clause.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup filtered
    '*              on the specified column values.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup

        ' The sort is checked only after the WHERE conditions are built. A bad parameter name
        ' therefore throws before a bad sort expression is noticed.
        Dim dtData As clsDttblPalletSetup

        Try

            Dim strWhereConditions As New List(Of String)()
            Dim strSQL As String
            Dim spCurrent As SqlParameter

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Add the where clause
            For Each spCurrent In aspParams
                ' Check for valid parameter name
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)

            Next
            ' The WHERE clause must be complete before ORDER BY is appended, because SQL requires
            ' WHERE to come before ORDER BY.
            If (strWhereConditions.Count > 0) Then
                ' Every condition must hold, because they are joined with AND.
                strSQL = strSQL & " WHERE " & Join(strWhereConditions.ToArray(), " AND ")

            End If

            ' Add the ORDER BY clause.
            strSQL = strSQL & OrderByClause(strOrderBy)

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameters are bound after both clauses are in the text; the ORDER BY part
                ' uses no parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function


    '*********************************************************************
    '* GetDataTableLike
    '*
    '*
    '* Parameters : aspParams (System.Data.SqlClient.SqlParameter())
    '*               - An array of SqlParameter objects which will be
    '*                 used in the WHERE clause. Individual columns
    '*                 on tblPalletSetup can be addressed by using the column
    '*                 names as parameter names.
    '*                 Each SqlParameter object added to the collection
    '*                 is automatically bound to a column on tblPalletSetup based on
    '*                 its name. The column name is determined as the
    '*                 substring following the '@' character in the
    '*                 ParameterName attribute.
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup
    '*              filtered on one or more of the column values. The columns are compared
    '*              against the incoming parameter values using the correct 'LIKE'
    '*              operator for string columns and the correct equality operator for
    '*              other columns when constructing the WHERE clause.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup filtered
    '*              on the specified column values.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup

        ' This returns an empty table, not Nothing, when no row matches. The caller owns the
        ' table, and errors carry the GetDataTable prefix.
        Dim dtData As clsDttblPalletSetup

        Try

            Dim strWhereConditions As New List(Of String)()
            Dim strSQL As String
            Dim spCurrent As SqlParameter

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Add the where clause
            For Each spCurrent In aspParams
                ' Check for valid parameter name
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    ' This is checked before any SQL is sent, and the general catch below wraps
                    ' it.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' The operator is chosen per parameter, so one call can mix LIKE on string values
                ' with "=" on other values.
                If (TypeOf spCurrent.Value Is String) Then
                    strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If

            Next
            ' With no parameters, every row is returned.
            If (strWhereConditions.Count > 0) Then
                strSQL = strSQL & " WHERE " & Join(strWhereConditions.ToArray(), " AND ")

            End If

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameters are bound after the WHERE text has been built from the same
                ' names.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function

    '*********************************************************************
    '* GetDataTableLikeSort
    '*
    '*
    '* Parameters : strOrderBy (System.String)
    '*               - Specifies how the returned data should be sorted
    '*                 when retrieved from database.
    '*                 Pass an empty string or nothing (VB.NET) or null
    '*                 (C#) if the data doesn't need to be sorted.
    '*
    '*              aspParams (System.Data.SqlClient.SqlParameter())
    '*               - An array of SqlParameter objects which will be
    '*                 used in the WHERE clause. Individual columns
    '*                 on tblPalletSetup can be addressed by using the column
    '*                 names as parameter names.
    '*                 Each SqlParameter object added to the collection
    '*                 is automatically bound to a column on tblPalletSetup based on
    '*                 its name. The column name is determined as the
    '*                 substring following the '@' character in the
    '*                 ParameterName attribute.
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup
    '*              filtered on one or more of the column values. The columns are compared
    '*              against the incoming parameter values using the correct 'LIKE'
    '*              operator for string columns and the correct equality operator for
    '*              other columns when constructing the WHERE clause.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup filtered
    '*              on the specified column values.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup

        ' This is the same filter as GetDataTableLike, with the sort added. An invalid strOrderBy
        ' throws even when every parameter is valid.
        Dim dtData As clsDttblPalletSetup

        Try

            Dim strWhereConditions As New List(Of String)()
            Dim strSQL As String
            Dim spCurrent As SqlParameter

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Add the where clause
            For Each spCurrent In aspParams
                ' Check for valid parameter name
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    ' This is checked before any SQL is sent, and the general catch below wraps
                    ' it.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' As in the other LIKE variants, only a Value of type String selects LIKE.
                If (TypeOf spCurrent.Value Is String) Then
                    strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If

            Next
            ' The WHERE clause is finished before ORDER BY is appended, because SQL requires this
            ' order.
            If (strWhereConditions.Count > 0) Then
                strSQL = strSQL & " WHERE " & Join(strWhereConditions.ToArray(), " AND ")

            End If

            ' Add the ORDER BY clause.
            strSQL = strSQL & OrderByClause(strOrderBy)

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameters are bound after the full SQL text is built.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function

    '*********************************************************************
    '* GetDataTable
    '*
    '*
    '* Parameters : scConnection (System.Data.SqlClient.SqlConnection)
    '*               - An open SqlConnection
    '*
    '*              stTransaction (System.Data.SqlClient.SqlTransaction)
    '*               - A valid object reference if the command
    '*                 should execute as part of a transaction.
    '*                 Otherwise Nothing (VB.NET) or null (C#)
    '*
    '*              intPalletSetupSpecies (System.Int32)
    '*               - Value for PalletSetupSpecies to use when retrieving data.
    '*              intPalletSetupDestination (System.Int32)
    '*               - Value for PalletSetupDestination to use when retrieving data.
    '*
    '* Remarks    : This function retrieves the set of rows from tblPalletSetup
    '*              matching the specified species and destination.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup matching
    '*              the specified species and destination.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32) As clsDttblPalletSetup

        ' Both values must match. A pair with no matching rows gives an empty table, not Nothing.
        ' The caller owns the table.
        Dim dtData As clsDttblPalletSetup

        Try

            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup] " & _
                     "WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the specified parameter values for species and destination
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                ' AddWithValue infers SqlDbType.Int. Each name must match its placeholder in the
                ' WHERE text exactly.
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function


    '*********************************************************************
    '* GetDataTableSort
    '*
    '*
    '* Parameters : strOrderBy (System.String)
    '*               - Specifies how the returned data should be sorted
    '*                 when retrieved from database.
    '*                 Pass an empty string or nothing (VB.NET) or null
    '*                 (C#) if the data doesn't need to be sorted.
    '*
    '*              intPalletSetupSpecies (System.Int32)
    '*               - Value for PalletSetupSpecies to use when retrieving data.
    '*              intPalletSetupDestination (System.Int32)
    '*               - Value for PalletSetupDestination to use when retrieving data.
    '*
    '* Remarks    : This function retrieves the set of rows from tblPalletSetup
    '*              matching the specified species and destination.
    '*
    '* Returns    : This function returns an instance of the clsDttblPalletSetup
    '*              containing all data rows from tblPalletSetup matching
    '*              the specified species and destination.
    '*
    '*********************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32) As clsDttblPalletSetup

        ' The sort text follows the last WHERE condition directly, and OrderByClause supplies the
        ' separating space. An invalid sort throws before the command is created.
        Dim dtData As clsDttblPalletSetup

        Try

            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup] " & _
                     "WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination" & _
                     OrderByClause(strOrderBy)

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the specified parameter values for species and destination
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                ' The names must match the placeholders in the WHERE text.
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataTable
                    dtData = New clsDttblPalletSetup()

                    ' Fill the datatable with data from tblPalletSetup
                    sdaAdapter.Fill(dtData)

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dtData

    End Function

    '*********************************************************************
    '* GetDataSet
    '*
    '* Parameters : scConnection (System.Data.SqlClient.SqlConnection)
    '*               - An open SqlConnection
    '*
    '*              stTransaction (System.Data.SqlClient.SqlTransaction)
    '*               - A valid object reference if the command
    '*                 should execute as part of a transaction.
    '*                 Otherwise Nothing (VB.NET) or null (C#)
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup.
    '*
    '* Returns    : This function returns an instance of the clsDstblPalletSetup
    '*              containing all data rows from tblPalletSetup.
    '*
    '*********************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblPalletSetup

        ' Fill puts the rows into the data set's table named "tblPalletSetup". If the data set has
        ' no table of that name, Fill adds one, so the name passed to Fill and the typed table's
        ' name must stay the same for the rows to land in the typed table.
        Dim dsData As clsDstblPalletSetup

        Try

            ' The column list is the same as in the other methods, so the typed table receives
            ' these four columns.
            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataSet
                    dsData = New clsDstblPalletSetup()

                    ' Fill the dataset with data from tblPalletSetup
                    sdaAdapter.Fill(dsData, "tblPalletSetup")

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dsData

    End Function

    '*********************************************************************
    '* GetDataSetSort
    '*
    '* Parameters : strOrderBy (System.String)
    '*               - Specifies how the returned data should be sorted
    '*                 when retrieved from database.
    '*                 Pass an empty string or nothing (VB.NET) or null
    '*                 (C#) if the data doesn't need to be sorted.
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup
    '*              optionally sorted according to the strOrderBy parameter.
    '*
    '* Returns    : This function returns an instance of the clsDstblPalletSetup
    '*              containing all data rows from tblPalletSetup.
    '*
    '*********************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblPalletSetup

        ' An invalid strOrderBy throws inside this Try, and the caller receives it wrapped under
        ' the GetDataSet prefix.
        Dim dsData As clsDstblPalletSetup

        Try

            ' OrderByClause returns an empty string for no sort, which leaves the statement
            ' unsorted.
            Dim strSQL As String

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]" & OrderByClause(strOrderBy)

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataSet
                    dsData = New clsDstblPalletSetup

                    ' Fill the dataset with data from tblPalletSetup
                    sdaAdapter.Fill(dsData, "tblPalletSetup")

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dsData

    End Function

    '*********************************************************************
    '* GetDataSet
    '*
    '* Parameters : scConnection (System.Data.SqlClient.SqlConnection)
    '*               - An open SqlConnection
    '*
    '*              stTransaction (System.Data.SqlClient.SqlTransaction)
    '*               - A valid object reference if the command
    '*                 should execute as part of a transaction.
    '*                 Otherwise Nothing (VB.NET) or null (C#)
    '*
    '*              aspParams (System.Data.SqlClient.SqlParameter())
    '*               - An array of SqlParameter objects which will be
    '*                 used in the WHERE clause. Individual columns
    '*                 on tblPalletSetup can be addressed by using the column
    '*                 names as parameter names.
    '*                 Each SqlParameter object added to the collection
    '*                 is automatically bound to a column on tblPalletSetup based on
    '*                 its name. The column name is determined as the
    '*                 substring following the '@' character in the
    '*                 ParameterName attribute.
    '*
    '* Remarks    : This function retrieves all rows from tblPalletSetup
    '*              filtered on one or more of the column values.
    '*              The columns are compared
    '*              against the incoming parameter values using the correct equality
    '*              operator when constructing the WHERE clause.
    '*
    '* Returns    : This function returns an instance of the clsDstblPalletSetup
    '*              containing all data rows from tblPalletSetup filtered
    '*              on the specified column values.
    '*
    '*********************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup

        ' This is filled into the same data set table name as in GetDataSet, and an empty result
        ' leaves that table empty. Only equality is used here.
        Dim dsData As clsDstblPalletSetup

        Try

            Dim strWhereConditions As New List(Of String)()
            Dim strSQL As String
            Dim spCurrent As SqlParameter

            ' Build the Select statement
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                     "FROM [tblPalletSetup]"

            ' Add the where clause
            For Each spCurrent In aspParams
                ' Check for valid parameter name
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    ' This is checked before any SQL is sent, and the general catch below wraps it
                    ' under the GetDataSet prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' The column name is the parameter name without its '@', in brackets; the column
                ' is compared with "=" only.
                strWhereConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)

            Next
            If (strWhereConditions.Count > 0) Then
                ' The conditions are joined with AND, so every parameter must match.
                strSQL = strSQL & " WHERE " & Join(strWhereConditions.ToArray(), " AND ")

            End If

            ' Create the Command object with the correct connection and SQL statement.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' A SqlParameter that already belongs to another command's parameter collection
                ' cannot be added here.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a data adapter to fill a datatable with the data from tblPalletSetup
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create the DataSet
                    dsData = New clsDstblPalletSetup()

                    ' Fill the dataset with data from tblPalletSetup
                    sdaAdapter.Fill(dsData, "tblPalletSetup")

                End Using

            End Using

        Catch e As Threading.ThreadAbortException

            ' ThreadAbortException  gets thrown when the ASP.Net
            ' Server.Exit-method is called. We do need to
            ' rethrow this Exception to avoid this being
            ' consumed by later catch blocks.
            Throw

        Catch e As Exception
            ' Throw a new ApplicationException
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

        End Try

        ' Return the data
        Return dsData

    End Function

    '*********************************************************************
    '* OrderByClause
    '*
    '* Remarks    : Returns the ORDER BY clause for strOrderBy, or an empty
    '*              string if no sorting is requested. Only columns of
    '*              tblPalletSetup with an optional ASC or DESC are accepted.
    '*
    '*********************************************************************
    Private Shared Function OrderByClause(ByVal strOrderBy As String) As String

        ' No sorting requested
        If String.IsNullOrWhiteSpace(strOrderBy) Then
            ' Nothing, an empty string and a whitespace-only string all mean unsorted. The rows
            ' then come back in whatever order the server chooses, and that order may differ
            ' between calls.
            Return String.Empty
        End If

        ' Check every sort expression against the known columns
        For Each strPart As String In strOrderBy.Split(","c)
            ' Because strOrderBy is pasted into the SQL text as it stands, each comma-separated
            ' part must be exactly one column of tblPalletSetup, with or without brackets,
            ' optionally followed by ASC or DESC, in any letter case. For example
            ' "PalletSetupSpecies, [PalletSetupBins] desc" passes, while "PalletSetupBins DESC, 2"
            ' fails on its second part. A trailing comma leaves an empty part, and that fails too.
            If Not Regex.IsMatch(strPart.Trim(), "^\[?(PalletSetupID|PalletSetupSpecies|PalletSetupDestination|PalletSetupBins)\]?(\s+(ASC|DESC))?$", RegexOptions.IgnoreCase) Then
                ' This runs inside the callers' Try blocks. The caller therefore receives it
                ' wrapped in a second ApplicationException, whose message starts with the calling
                ' method's prefix and ends with this text.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
        Next

        ' The leading space is needed because callers append this result directly after
        ' "[tblPalletSetup]" or after the last WHERE condition, with no space of their own. The
        ' whole string is appended as given, not the trimmed parts, and spaces around the parts do
        ' no harm in SQL.
        Return " ORDER BY " & strOrderBy

    End Function

#End Region

End Class
