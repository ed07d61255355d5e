Option Explicit On
Option Infer Off
Option Strict On

Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblPalletSetup
    ' Table tblPalletSetup

    ' A single ORDER BY item: a (optionally qualified) column name with an optional sort direction.
    Private Const strOrderByItemPattern As String = "(\[[^\[\]]+\]|[A-Za-z_][A-Za-z0-9_]*)(\.(\[[^\[\]]+\]|[A-Za-z_][A-Za-z0-9_]*))?(\s+(ASC|DESC))?"

    '********************************************************************************
    '*                               CheckOrderByClause
    '* Ensures that the ORDER BY clause only contains column names with an
    '* optional sort direction, so that it can safely be added to a statement.
    '********************************************************************************
    Private Shared Function CheckOrderByClause(ByVal strOrderBy As String) As String

        ' The pattern is anchored at both ends, so the whole string must be one or more
        ' comma-separated items. Each item is a column name, qualified at most once with a dot and
        ' optionally followed by ASC or DESC in any letter case. A plain name must start with a
        ' letter or underscore, and a bracketed name may hold anything except brackets. For
        ' example, "[PalletSetupSpecies] DESC, PalletSetupBins" passes, while "1",
        ' "LEN(PalletSetupBins)" or "PalletSetupBins; x" are rejected. Nothing, an empty string
        ' and a string of only spaces are rejected too, since at least one item is required. Names
        ' are not checked against the table, so an unknown column passes here and fails only at
        ' the server.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*" & strOrderByItemPattern & "(\s*,\s*" & strOrderByItemPattern & ")*\s*$", RegexOptions.IgnoreCase) Then
            ' Every caller runs this check inside its own Try. This exception therefore reaches
            ' the caller wrapped in a second ApplicationException, with this message inside the
            ' outer text and this exception as InnerException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If

        ' The string is returned unchanged, surrounding spaces included, and is appended directly
        ' after "ORDER BY ".
        Return strOrderBy

    End Function

    '********************************************************************************
    '*                               GetDataSetSort
    '* Retrieves a strongly typed DataSet containing the data from the 
    '* table tblPalletSetup, taking as input a custom WHERE clause, and an
    '* ORDER BY clause. This allows you to specify which tblPalletSetup to retrieve 
    '* from the database. If you need to custom sort order, then you must
    '* specify the strOrderBy.
    '*
    '********************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                            ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup

        ' The Catch below wraps everything in this block, including the '@' check and the ORDER BY
        ' check. Callers therefore only ever see ApplicationException, with the original as
        ' InnerException, except for ThreadAbortException, which is rethrown as is. The ORDER BY
        ' text is validated before the connection is opened, so an invalid clause fails without a
        ' round trip. The caller's parameters are added to this command's collection, and a
        ' SqlParameter can belong to only one collection, so passing the same instances to a later
        ' call raises an error.
        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Add 'WHERE' clause.
                alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                ' Each parameter name, with its '@' stripped, becomes the column name, so a name
                ' must match a column of tblPalletSetup exactly. For example, "@PalletSetupBins"
                ' yields "[PalletSetupBins] = @PalletSetupBins". Trim removes '@' from both ends
                ' of the name. All conditions are joined with AND and all use '=', so % and _ in a
                ' string value are matched literally. With no parameters the ParamArray is an
                ' empty array, no WHERE is added, and every row is returned.
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Add 'ORDER BY' clause to sql statement.
            sbSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(sbSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetDataSetSort = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetDataSetSort, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

    '********************************************************************************
    '*                               GetDataSetLike
    '* Retrieves a strongly typed DataSet containing the data from the 
    '* table tblPalletSetup, taking as input a custom WHERE LIKE clause. This allows
    '* you to specify which tblPalletSetup to retrieve from the database,
    '* with partial parameter values. String parameters are compared with LIKE,
    '* all other parameters are compared for equality.
    '********************************************************************************
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup

        ' No ORDER BY is added, so SQL Server returns the rows in no guaranteed order.
        ' GetDataSetLikeSort takes a sort clause.
        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Check if parameter is string. If so test for wildcards else do a normal compare.
                If TypeOf aspParam.Value Is String Then
                    ' Add 'WHERE' Like clause.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & aspParam.ParameterName)
                Else
                    ' Add 'WHERE' clause.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                ' Only parameters whose Value is a .NET String get LIKE. The choice depends on the
                ' Value, not on SqlDbType, so DBNull and numeric values get '='. No wildcards are
                ' added here, so the caller supplies % or _. For example, "A%" matches every value
                ' beginning with A, while a string without wildcards acts as an equality test. A
                ' literal _ or % in the value must be escaped by the caller, for example as "[_]".
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(sbSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetDataSetLike = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetDataSetLike, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

    '********************************************************************************
    '*                               GetDataSetLikeSort
    '* Retrieves a strongly typed DataSet containing the data from the 
    '* table tblPalletSetup, taking as input a custom WHERE LIKE clause,
    '* and an ORDER BY clause. This allows you to specify which tblPalletSetup
    '* to retrieve from the database, with partial parameter values.
    '* String parameters are compared with LIKE, all other parameters are
    '* compared for equality. If you need custom sort order, then you must
    '* specify the strOrderBy.
    '********************************************************************************
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                            ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup

        ' strOrderBy is validated after the WHERE text is built but before the connection is
        ' opened, so an invalid clause fails without a round trip. String values use the same LIKE
        ' rule as GetDataSetLike.
        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Check if parameter is string. If so test for wildcards else do a normal compare.
                If TypeOf aspParam.Value Is String Then
                    ' Add 'WHERE' Like clause.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & aspParam.ParameterName)
                Else
                    ' Add 'WHERE' clause.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                ' The WHERE must precede the ORDER BY appended below, since SQL accepts ORDER BY
                ' only after the WHERE clause.
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Add 'ORDER BY' clause to sql statement.
            sbSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(sbSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetDataSetLikeSort = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetDataSetLikeSort, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function


    '********************************************************************************
    '*                               GetDataSet
    '* Retrieves a strongly typed DataSet containing the data from the
    '* table tblPalletSetup, taking as input multiple primary keys. This
    '* allows you to specify which tblPalletSetup to retrieve from the
    '* database.
    '********************************************************************************
    Friend Shared Function GetDataSet(ByVal intPalletSetupSpecies As Integer, _
                ByVal intPalletSetupDestination As Integer) As clsDstblPalletSetup

        ' Both key columns are compared for equality. If several rows share this species and
        ' destination pair, all of them are returned; if none do, the dataset holds an empty table
        ' rather than being Nothing. The table name given to Fill must match the typed dataset's
        ' table name. Otherwise Fill adds a separate untyped table and the typed one stays empty.
        Try
            ' Declare sql statement.
            Const strSQL As String = "SELECT " & _
                                        "[PalletSetupID], " & _
                                        "[PalletSetupSpecies], " & _
                                        "[PalletSetupDestination], " & _
                                        "[PalletSetupBins] " & _
                                    "FROM " & _
                                        "[tblPalletSetup] " & _
                                    "WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                    ' AddWithValue infers SqlDbType.Int from the Integer arguments. The names must
                    ' match the placeholders in strSQL exactly, '@' included.
                    scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetDataSet = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetDataSet, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function
    '********************************************************************************
    '*                               GetDataSetSort
    '* Retrieves a strongly typed DataSet containing the data from the
    '* table tblPalletSetup, taking as input multiple primary keys. This
    '* allows you to specify which tblPalletSetup to retrieve from the
    '* database.
    '*
    '********************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intPalletSetupSpecies As Integer, _
                ByVal intPalletSetupDestination As Integer) As clsDstblPalletSetup

        ' The validated ORDER BY text is appended at run time, which is why strSQL is a variable
        ' here and not a Const. An invalid clause throws before the connection is opened.
        Try
            ' Declare sql statement.
            Dim strSQL As String = "SELECT " & _
                                        "[PalletSetupID], " & _
                                        "[PalletSetupSpecies], " & _
                                        "[PalletSetupDestination], " & _
                                        "[PalletSetupBins] " & _
                                    "FROM " & _
                                        "[tblPalletSetup] " & _
                                    "WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination ORDER BY " & CheckOrderByClause(strOrderBy)

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                    scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetDataSetSort = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetDataSetSort, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

    '********************************************************************************
    '*                               GetRecord
    '* Retrieves a strongly typed DataSet containing the data from the
    '* table tblPalletSetup, taking as input multiple primary keys. This
    '* allows you to specify which tblPalletSetup to retrieve from the
    '* database.
    '********************************************************************************
    Friend Shared Function GetRecord(ByVal intPalletSetupSpecies As Integer, _
                ByVal intPalletSetupDestination As Integer) As clsDstblPalletSetup

        ' This runs the same query as GetDataSet(Integer, Integer) and also returns a whole
        ' dataset, which may hold zero, one or several rows. Only the error text differs, naming
        ' GetRecord.
        Try
            ' Declare sql statement.
            Const strSQL As String = "SELECT " & _
                                        "[PalletSetupID], " & _
                                        "[PalletSetupSpecies], " & _
                                        "[PalletSetupDestination], " & _
                                        "[PalletSetupBins] " & _
                                    "FROM " & _
                                        "[tblPalletSetup] " & _
                                    "WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                    scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetRecord = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetRecord, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

    '********************************************************************************
    '*                               GetRecord
    '* Retrieves a strongly typed DataSet containing the data from the 
    '* table tblPalletSetup, taking as input a custom WHERE clause. This allows
    '* you to specify which tblPalletSetup to retrieve from the database.
    '********************************************************************************
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup

        ' A parameter whose Value is DBNull still produces "= @name". Under SQL Server's default
        ' ANSI_NULLS setting that matches no row, not the rows holding NULL. A Value of Nothing is
        ' treated by SqlClient as a parameter that was not supplied, and the server raises an
        ' error.
        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Add 'WHERE' parameter to sql statement.
                alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                ' Without parameters this returns every row of the table, not a single record.
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(sbSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetRecord = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetRecord, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function


    '********************************************************************************
    '*                               GetRecordLike
    '* Retrieves a strongly typed DataSet containing the data from the 
    '* table tblPalletSetup, taking as input a custom WHERE LIKE clause. This allows
    '* you to specify which tblPalletSetup to retrieve from the database,
    '* with partial parameter values. String parameters are compared with LIKE,
    '* all other parameters are compared for equality.
    '********************************************************************************
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup

        ' String values use LIKE and all others use '=', as in GetDataSetLike. No ORDER BY is
        ' added, so row order is not guaranteed.
        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Check if parameter is string. If so test for wildcards else do a normal compare.
                If TypeOf aspParam.Value Is String Then
                    ' Add 'WHERE' like clause to sql statement.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & aspParam.ParameterName)
                Else
                    ' Add 'WHERE' clause to sql statement.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Create new Sql connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                scConnection.Open()

                ' Create new command object.
                Using scCommand As New SqlCommand(sbSQL, scConnection)

                    ' Add parameters to command object.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Create new dataset.
                        GetRecordLike = New clsDstblPalletSetup()

                        ' Fill dataset with table.
                        sdaAdapter.Fill(GetRecordLike, "tblPalletSetup")

                    End Using
                End Using

                ' Close connection.
                scConnection.Close()

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

    '********************************************************************************
    '*                               GetDataRow
    '* Retrieves a single record from the table tblPalletSetup, taking as
    '* input a connection. This allows you to specify which tblPalletSetup
    '* to retrieve from the database.
    '********************************************************************************

    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrtblPalletSetup

        ' Declare variable.
        Dim clsDrTable As clsDrtblPalletSetup = Nothing

        Try
            ' There is no WHERE and no ORDER BY, so the whole table is read and the row kept is
            ' whichever one the server returns first. It is not a specific record. An empty table
            ' gives Nothing.
            Const strSQL As String = "SELECT " & _
                                        "[PalletSetupID], " & _
                                        "[PalletSetupSpecies], " & _
                                        "[PalletSetupDestination], " & _
                                        "[PalletSetupBins] " & _
                                    "FROM " & _
                                        "[tblPalletSetup]"

            ' The connection belongs to the caller and is neither opened nor closed here. Fill
            ' opens a closed connection and closes it again afterwards, but leaves an already open
            ' one open. No Transaction is set on the command, so a call on a connection with an
            ' active SqlTransaction throws InvalidOperationException, which the Catch wraps.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtlocal As New clsDttblPalletSetup()

                        sdaAdapter.Fill(dtlocal)

                        ' Zero rows leave clsDrTable as Nothing, so callers must test for Nothing.
                        ' Every row is fetched and all but the first are dropped.
                        If dtlocal.Rows.Count > 0 Then
                            ' The cast succeeds only if clsDttblPalletSetup creates rows of type
                            ' clsDrtblPalletSetup. Otherwise the InvalidCastException is wrapped
                            ' by the Catch.
                            clsDrTable = CType(dtlocal.Rows(0), clsDrtblPalletSetup)
                        End If
                    End Using
                End Using
            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

        ' Return the datarow.
        Return clsDrTable

    End Function

    '********************************************************************************
    '*                               GetDataRow
    '* Retrieves a strongly typed DataRow containing the data from the 
    '* table tblPalletSetup, taking as input a connection and a custom
    '* WHERE clause. This allows you to specify which tblPalletSetup to
    '* retrieve from the database.
    '********************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletSetup

        ' Declare variable.
        Dim clsDrTable As clsDrtblPalletSetup = Nothing

        ' As in GetDataRow(SqlConnection), the caller owns scConnection, and Fill opens and closes
        ' it only if it was closed.
        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Add 'AND' parameter to 'WHERE' clause.
                alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                            "] = " & aspParam.ParameterName)
            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                ' Only the first matching row is returned. With no parameters this is the first
                ' row of the whole table, in no guaranteed order.
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Create new command object.
            Using scCommand As New SqlCommand(sbSQL, scConnection)

                ' Add parameters to command object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create data adapter.
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create new datatable.
                    Using dtlocal As New clsDttblPalletSetup()

                        ' Fill datatable with record.
                        sdaAdapter.Fill(dtlocal)

                        ' Get datarow if it exists.
                        If dtlocal.Rows.Count > 0 Then
                            clsDrTable = CType(dtlocal.Rows(0), clsDrtblPalletSetup)
                        End If

                    End Using

                End Using

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

        ' Return the datarow.
        Return clsDrTable

    End Function

    '********************************************************************************
    '*                               GetDataRowLike
    '* Retrieves a strongly typed DataRow containing the data from the 
    '* table tblPalletSetup, taking as input a connection and a custom
    '* WHERE LIKE clause. This allows you to specify which tblPalletSetup to
    '* retrieve from the database, with partial parameter values. String
    '* parameters are compared with LIKE, all other parameters are compared
    '* for equality.
    '********************************************************************************
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPalletSetup

        ' Declare variable.
        Dim clsDrTable As clsDrtblPalletSetup = Nothing

        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Check if parameter is string. If so test for wildcards else do a normal compare.
                If TypeOf aspParam.Value Is String Then
                    ' Add 'AND' like parameter to sql statement.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                                    "] LIKE " & aspParam.ParameterName)
                Else
                    ' Add 'AND' parameter to sql statement.
                    alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                                        "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Create new command object.
            Using scCommand As New SqlCommand(sbSQL, scConnection)

                ' Add parameters to command object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create data adapter.
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create new datatable.
                    Using dtlocal As New clsDttblPalletSetup()

                        ' Fill datatable with records.
                        sdaAdapter.Fill(dtlocal)

                        ' Get datarow if it exists.
                        If dtlocal.Rows.Count > 0 Then
                            ' A LIKE pattern can easily match several rows. Only the first, in no
                            ' guaranteed order, is returned, and the others are dropped without an
                            ' error.
                            clsDrTable = CType(dtlocal.Rows(0), clsDrtblPalletSetup)
                        End If

                    End Using

                End Using

            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

        ' Return the datarow.
        Return clsDrTable

    End Function

    '********************************************************************************
    '*                               GetDataRow
    '* Retrieves a strongly typed DataRow containing the data from the 
    '* table tblPalletSetup, taking as input a connection and multiple
    '* primary keys. This allows you to specify which tblPalletSetup to
    '* retrieve from the database.
    '********************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal intPalletSetupSpecies As Integer, _
                        ByVal intPalletSetupDestination As Integer) As clsDrtblPalletSetup

        ' Declare variable.
        Dim clsDrTable As clsDrtblPalletSetup = Nothing

        Try
            Const strSQL As String = "SELECT " & _
                                        "[PalletSetupID], " & _
                                        "[PalletSetupSpecies], " & _
                                        "[PalletSetupDestination], " & _
                                        "[PalletSetupBins] " & _
                                    "FROM " & _
                                        "[tblPalletSetup] " & _
                                    "WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtlocal As New clsDttblPalletSetup()

                        sdaAdapter.Fill(dtlocal)

                        ' If several rows share this species and destination pair, only the first
                        ' one returned by the server is kept, and no error is raised.
                        If dtlocal.Rows.Count > 0 Then
                            clsDrTable = CType(dtlocal.Rows(0), clsDrtblPalletSetup)

                        End If

                    End Using
                End Using
            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

        ' Return the datarow.
        Return clsDrTable

    End Function


    '********************************************************************************
    '*                               GetDataTable
    '* Retrieves a strongly typed DataTable containing the data from the
    '* table tblPalletSetup.
    '********************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttblPalletSetup

        Try
            ' Every row is returned in no guaranteed order. An empty table gives an empty typed
            ' table, not Nothing.
            Const strSQL As String = "SELECT " & _
                                        "[PalletSetupID], " & _
                                        "[PalletSetupSpecies], " & _
                                        "[PalletSetupDestination], " & _
                                        "[PalletSetupBins] " & _
                                    "FROM " & _
                                        "[tblPalletSetup]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create new datatable.
                    GetDataTable = New clsDttblPalletSetup()

                    ' Fill datatable with record.
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

    '********************************************************************************
    '*                               GetDataTableSort
    '* Retrieves a strongly typed DataTable containing the data from the
    '* table tblPalletSetup.
    '********************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDttblPalletSetup

        Try
            ' The clause is validated while the string is built, so an invalid value fails before
            ' the command touches the connection. The error is reported under the name
            ' GetDataTable.
            Dim strSQL As String = "SELECT " & _
                                        "[PalletSetupID], " & _
                                        "[PalletSetupSpecies], " & _
                                        "[PalletSetupDestination], " & _
                                        "[PalletSetupBins] " & _
                                    "FROM " & _
                                        "[tblPalletSetup] ORDER BY " & CheckOrderByClause(strOrderBy)

            ' The caller owns scConnection. Fill opens and closes it only if it was closed, and an
            ' active transaction on it makes this command throw.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create new datatable.
                    GetDataTableSort = New clsDttblPalletSetup()

                    ' Fill datatable with record.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

    '********************************************************************************
    '*                               GetDataTable
    '* Retrieves a strongly typed DataTable containing the data from the
    '* table tblPalletSetup, taking as input a custom WHERE clause. This allows
    '* you to specify which tblPalletSetup to retrieve from the database.
    '********************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup

        Try
            ' Declare variables.
            Dim sbSQL As String, aspParam As SqlParameter, alstrWhere As New List(Of String)

            ' Populate Sql.
            sbSQL = "SELECT " & _
                        "[PalletSetupID], " & _
                        "[PalletSetupSpecies], " & _
                        "[PalletSetupDestination], " & _
                        "[PalletSetupBins] " & _
                    "FROM " & _
                        "[tblPalletSetup]"

            ' Loop through parameters and build where clause.
            For Each aspParam In aspParams
                ' Check if parameter contains a leading '@' symbol.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    ' If not, throw an exception since it is required.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If

                ' Add 'AND' parameter to 'WHERE' clause.
                alstrWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & _
                    "] = " & aspParam.ParameterName)
            Next

            ' Add 'WHERE' clause to sql statement.
            If alstrWhere.Count > 0 Then
                ' Conditions use only '=', never LIKE, even for string values, so wildcards in a
                ' value are matched literally. With no parameters the whole table is returned.
                sbSQL &= " WHERE " & Strings.Join(alstrWhere.ToArray(), " AND ")
            End If

            ' Create new command object.
            Using scCommand As New SqlCommand(sbSQL, scConnection)

                ' Add parameters to command object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create data adapter.
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Create new datatable.
                    GetDataTable = New clsDttblPalletSetup()

                    ' Fill datatable with record.
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using

        Catch aexc As Threading.ThreadAbortException
            ' Rethrow thread abort.
            Throw

        Catch excError As Exception
            ' An unhandled exception has occured. Let's Rethrow with additional information.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & excError.Message, excError)

        End Try

    End Function

End Class
