' Reads rows of tblRegistration from SQL Server into typed ADO.NET containers: a dataset, a table,
' or a single row. Every method selects the same fixed column list. The parameterised methods turn
' each SqlParameter's name into a column filter, joined with AND: the Like variants use LIKE for
' string values and = otherwise, the rest always use =. Some also append a caller-supplied ORDER
' BY. Methods without a connection argument open their own from
' mdlDeclaration.g_strConnectionString, while GetDataRow, GetDataRowLike and GetDataTable run on
' the connection the caller passes in.
Imports Seafood_Management_System.clsDstblRegistration

Partial Friend NotInheritable Class clsDbtblRegistration
#Region "Methods"
    ''' <summary>
    ''' Returns a typed table of the rows that match every parameter, sorted by strOrderBy.
    ''' String-valued parameters are matched with LIKE, and every other value with equality. The
    ''' method opens and closes its own connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblRegistration

        Try

            Dim DtblT As clsDttblRegistration
            Dim strCmdText As String
            ' Collects one predicate per parameter, in the order the parameters were passed. The
            ' predicates are later joined with AND, so a row must satisfy all of them.
            Dim ltWhere As New List(Of String)()

            ' The same column list is repeated verbatim in every method of this file. A column
            ' added to or removed from one query has to be changed in the others to keep their
            ' results alike.
            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                ' The column name is derived from the parameter name, so a missing '@' would leave
                ' no placeholder to bind. This check runs inside the Try, so callers receive it
                ' wrapped by the outer catch rather than as a bare exception.
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Only a String value selects LIKE. For example, @LastName = "Sm%" matches any
                ' surname starting with Sm, while an Integer, Boolean, Nothing or DBNull value
                ' falls through to '='. Wildcards must be supplied in the value itself, because
                ' none are added here.
                If TypeOf (aspParam.Value) Is String Then
                    ' Trim('@'c) strips '@' from both ends of the name, so "@Email" becomes the
                    ' column [Email] and produces "[Email] LIKE @Email". The text after '@' must
                    ' therefore be an actual column name of tblRegistration.
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Given @FirstName = "J%" and @State = 3, this appends " WHERE [FirstName] LIKE
            ' @FirstName AND [State] = @State". With no parameters, no WHERE is added and every
            ' row is returned.
            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            ' The ORDER BY must follow the WHERE clause, so it is appended last. strOrderBy is
            ' inserted as raw SQL text, for example "[LastName], [FirstName]". It must be a
            ' non-empty ordering expression, or the statement will not parse and the call fails
            ' with the wrapped exception.
            strCmdText &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    ' AddRange attaches these SqlParameter objects to this command's collection.
                    ' ADO.NET refuses to add a parameter that already belongs to another
                    ' collection, so callers should build fresh parameter objects for each call.
                    sqlcCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        DtblT = New clsDttblRegistration()
                        ' Fill(DataTable) loads all result rows into the typed table. The adapter
                        ' leaves the open connection open, and the connection is closed here when
                        ' the Using block ends.
                        sdaDataAdapter.Fill(DtblT)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return DtblT
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Every other failure, including the parameter-name check above, becomes an
            ' ApplicationException. Its message names the table, and the original exception is
            ' kept as InnerException.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of tblRegistration, unfiltered and in no defined order, in a new typed
    ''' dataset.
    ''' </summary>
    Friend Shared Function GetDataSet() As clsDstblRegistration

        Try
            Dim strCmdText As String

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetDataSet = New clsDstblRegistration()
                        ' The table name "tblRegistration" tells Fill which DataTable of the
                        ' dataset receives the rows. With a different name the rows would be
                        ' loaded into another table.
                        sdaDataAdapter.Fill(GetDataSet, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row, ordered by strOrderBy, in a new typed dataset.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblRegistration

        Try
            Dim strCmdText As String

            ' With no WHERE clause to build, ORDER BY is appended directly to the base query.
            ' strOrderBy goes in as raw SQL text and must not be empty.
            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration] ORDER BY " & strOrderBy
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetDataSetSort = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetDataSetSort, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows whose columns equal every parameter value. Unlike the Like variants, string
    ''' values are also compared with '=', so a '%' in a value is matched literally rather than as a
    ''' wildcard.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        Try
            Dim strCmdText As String
            Dim ltWhere As New List(Of String)()

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Each parameter adds an equality predicate. For example, "@Email" produces
                ' "[Email] = @Email".
                ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Passing no parameters leaves the query unfiltered, so every row is returned.
            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    sqlcCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetDataSet = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetDataSet, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns rows matching every parameter by equality, sorted by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        Try
            Dim strCmdText As String
            Dim ltWhere As New List(Of String)()

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' The WHERE clause must be appended before ORDER BY, because SQL requires that order.
            ' Swapping these two lines would produce invalid SQL whenever any parameter is given.
            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")
            strCmdText &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    sqlcCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetDataSetSort = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetDataSetSort, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns rows matching every parameter, with string values compared by LIKE and all others by
    ''' '='. The result has no defined order.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        Try
            Dim strCmdText As String
            Dim ltWhere As New List(Of String)()

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' The type of each value decides the operator independently. One call can
                ' therefore mix LIKE predicates and equality predicates.
                If TypeOf (aspParam.Value) Is String Then
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    sqlcCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetDataSetLike = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetDataSetLike, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same filter as GetDataSetLike, then sorts the rows by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        Try
            Dim strCmdText As String
            Dim ltWhere As New List(Of String)()

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf (aspParam.Value) Is String Then
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            ' strOrderBy is appended after the optional WHERE clause as raw SQL text.
            strCmdText &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    sqlcCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetDataSetLikeSort = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetDataSetLikeSort, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Despite the name, this runs the same unfiltered query as GetDataSet() and returns every row
    ''' in the table.
    ''' </summary>
    Friend Shared Function GetRecord() As clsDstblRegistration

        Try
            Dim strCmdText As String

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetRecord = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetRecord, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetRecord" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the equality filter of GetDataSet(params). A filter that does not identify a unique row
    ''' yields several rows in the returned dataset, and one that matches nothing yields an empty
    ''' table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        Try
            Dim strCmdText As String
            Dim ltWhere As New List(Of String)()

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    sqlcCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetRecord = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetRecord, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetRecord" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the LIKE-for-strings filter of GetDataSetLike and returns all matches in a new typed
    ''' dataset. A pattern value may match several rows.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        Try
            Dim strCmdText As String
            Dim ltWhere As New List(Of String)()

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf (aspParam.Value) Is String Then
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                    sqlcCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                        GetRecordLike = New clsDstblRegistration()
                        sdaDataAdapter.Fill(GetRecordLike, "tblRegistration")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetRecord" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Reads the table through the caller's connection and returns its first row. This method does
    ''' not open or close the connection. SqlDataAdapter.Fill opens a closed connection for the
    ''' duration of the fill and leaves an already open one open.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDrtblRegistration

        Dim strCmdText As String

        Try
            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                    Using DtblT1 As New clsDttblRegistration()

                        sdaDataAdapter.Fill(DtblT1)

                        ' When the table is empty, no value is ever assigned, so the function
                        ' returns Nothing. Callers must check for Nothing. Without an ORDER BY,
                        ' which row comes first depends on the server.
                        If DtblT1.Rows.Count > 0 Then
                            GetDataRow = DtblT1.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataRow" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row matching every parameter by equality, or Nothing when no row matches.
    ''' The query runs on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblRegistration

        Dim strCmdText As String
        Dim ltWhere As New List(Of String)()

        Try
            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' As in GetDataSet(params), string values are compared with '=', so pattern
                ' characters in a value are not treated as wildcards.
                ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                sqlcCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                    Using DtblT1 As New clsDttblRegistration()

                        sdaDataAdapter.Fill(DtblT1)

                        ' Only the first matching row is kept, and any further matches are
                        ' discarded.
                        If DtblT1.Rows.Count > 0 Then
                            GetDataRow = DtblT1.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataRow" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first row matching the filter, using LIKE for string values and '=' for all
    ''' others. It returns Nothing when no row matches.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblRegistration

        Dim strCmdText As String
        Dim ltWhere As New List(Of String)()

        Try
            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' A pattern such as "A%" can match many rows. This method returns just one of
                ' them, in server order.
                If TypeOf (aspParam.Value) Is String Then
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ltWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            If ltWhere.Count > 0 Then strCmdText &= " WHERE " & Join(ltWhere.ToArray(), " AND ")

            Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                sqlcCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                    Using DtblT1 As New clsDttblRegistration()

                        sdaDataAdapter.Fill(DtblT1)

                        If DtblT1.Rows.Count > 0 Then
                            GetDataRowLike = DtblT1.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataRow" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every row into a new typed table using the caller's connection. The connection's open
    ''' or closed state is handled by Fill as in GetDataRow.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDttblRegistration

        Try
            Dim strCmdText As String

            strCmdText = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"
            Using sqlcCommand As New SqlClient.SqlCommand(strCmdText, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
                    GetDataTable = New clsDttblRegistration()
                    ' Fill(DataTable) fills the typed table directly, so no dataset table name is
                    ' needed here.
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable" &
                   ": Error retrieving data from table ""tblRegistration"": " &
                   ex.Message, ex)
        End Try
    End Function
#End Region
End Class
