' Read-only query routines for the boat trip table, all built on SqlCommand plus SqlDataAdapter,
' returning a typed dataset, a typed table, or only the first typed row. Filters come in three
' forms: a fixed two-key match on sheet and boat IDs, an equality WHERE built from caller
' parameter names, and a "Like" form where string-valued parameters compare with LIKE. In the
' parameter-driven forms the column names in the WHERE clause are taken from the parameter names
' with their '@' trimmed, so each name must match a real column. The Sort variants check the ORDER
' BY text against a whitelist pattern before appending it. The table and row routines enlist their
' command in the caller's transaction, the dataset routines do not, and every failure except a
' thread abort is rewrapped in an ApplicationException that keeps the original as its inner
' exception.
Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblBoatTrip

#Region "Routines"

#Region "GetDataSetLike"
    ''' <summary>
    ''' Returns every column of the rows that match all given parameters, combined with AND. No
    ''' parameters means no WHERE clause, so the whole table comes back. A String value makes its
    ''' column a LIKE test and any other value an equality test. Wildcards are not added here, so
    ''' the caller puts '%' or '_' into the value itself.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSqlStatementBuilder As String
            Dim aspParam As SqlParameter
            Dim liWhereParams As New List(Of String)

            ' The column list is the same in every routine in this class, so the typed tables and
            ' rows always receive the same shape.
            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Each parameter becomes one WHERE term. The name with its '@' trimmed is the
            ' bracketed column, and the name itself is the placeholder, so "@fldBoatTripTemp"
            ' yields "[fldBoatTripTemp] = @fldBoatTripTemp".
            For Each aspParam In aspParams
                ' A name without the leading '@' would produce a placeholder that SQL Server reads
                ' as a column name, so it is rejected before any SQL runs.
                If Not aspParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' The test looks at the runtime type of Value. A DBNull or Nothing value is
                    ' not a String, so it falls to the equality branch.
                    If TypeOf aspParam.Value Is [String] Then
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                    Else
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                End If
            Next
            ' Example: @fldBoatTripBoatID = 3 and @fldBoatTripMoonPhase = "Full%" give "WHERE
            ' [fldBoatTripBoatID] = @fldBoatTripBoatID AND [fldBoatTripMoonPhase] LIKE
            ' @fldBoatTripMoonPhase".
            If liWhereParams.Count > 0 Then
                strSqlStatementBuilder = strSqlStatementBuilder & " WHERE " & String.Join(" AND ", liWhereParams.ToArray())
            End If

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection)
                ' The caller's own SqlParameter objects are attached, and their names must match
                ' the placeholders written into the WHERE text above. Values reach the server only
                ' as parameters, never as SQL text.
                Comm.Parameters.AddRange(aspParams)

                ' If the connection is closed, Fill opens it for this query and closes it
                ' afterwards. An open connection is left open.
                Using Adapt As New SqlDataAdapter(Comm)
                    GetDataSetLike = New clsDstblBoatTrip()
                    ' The cast selects the Fill(DataSet, String) overload, so the rows are loaded
                    ' into the table named "tblBoatTrip" inside the typed dataset.
                    Adapt.Fill(DirectCast(GetDataSetLike, DataSet), "tblBoatTrip")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This clause sits before the general catch so that a thread abort propagates as
            ' itself and is not wrapped like other errors.
            Throw
        Catch ex As Exception
            ' Any SQL, connection or conversion error is rethrown with the table name added, and
            ' the original is kept as InnerException for diagnosis.
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSetLikeSort"
    ''' <summary>
    ''' Does the same filtering as GetDataSetLike, then appends an ORDER BY. The sort text is
    ''' concatenated into the SQL, so it is validated against a pattern before use.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSqlStatementBuilder As String
            Dim aspParam As SqlParameter
            Dim liWhereParams As New List(Of String)

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    If TypeOf aspParam.Value Is [String] Then
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                    Else
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSqlStatementBuilder = strSqlStatementBuilder & " WHERE " & String.Join(" AND ", liWhereParams.ToArray())
            End If
            ' The pattern accepts one or more comma-separated names made of word characters,
            ' brackets and dots, each optionally followed by ASC or DESC in any case.
            ' "fldBoatTripTemp DESC, [fldBoatTripBoatID]" passes. "fldBoatTripTemp - 1", an empty
            ' string and Nothing all throw.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\[\].]+(\s+(ASC|DESC))?(\s*,\s*[\w\[\].]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' The WHERE clause is already complete at this point, so ORDER BY always lands after
            ' it as SQL requires.
            strSqlStatementBuilder = strSqlStatementBuilder & " ORDER BY " & strOrderBy

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection)
                Comm.Parameters.AddRange(aspParams)

                Using Adapt As New SqlDataAdapter(Comm)
                    GetDataSetLikeSort = New clsDstblBoatTrip()
                    Adapt.Fill(DirectCast(GetDataSetLikeSort, DataSet), "tblBoatTrip")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSet"
    ''' <summary>
    ''' Fetches the rows whose sheet ID and boat ID both equal the given integers into a typed
    ''' dataset. This routine takes no transaction argument.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip
        Try
            Dim strSqlStatementBuilder As String

            ' The two keys are fixed placeholders, so only the values change between calls.
            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection)
                ' AddWithValue with an Integer infers an int SQL type for each key.
                Comm.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                Comm.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                Using Adapt As New SqlDataAdapter(Comm)
                    GetDataSet = New clsDstblBoatTrip()
                    Adapt.Fill(DirectCast(GetDataSet, DataSet), "tblBoatTrip")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSetSort"
    ''' <summary>
    ''' Two-key lookup like GetDataSet, with a caller-supplied ORDER BY that must pass the same
    ''' whitelist pattern.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip
        Try
            Dim strSqlStatementBuilder As String

            ' Validation runs before any SQL is built, so an invalid sort text throws before a
            ' command is created and the database is never contacted.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\[\].]+(\s+(ASC|DESC))?(\s*,\s*[\w\[\].]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Placeholder values stay parameterised, and only the validated sort text is joined
            ' into the statement.
            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID" & " ORDER BY " & strOrderBy

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection)
                Comm.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                Comm.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                Using Adapt As New SqlDataAdapter(Comm)
                    GetDataSetSort = New clsDstblBoatTrip()
                    Adapt.Fill(DirectCast(GetDataSetSort, DataSet), "tblBoatTrip")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetRecord"
    ''' <summary>
    ''' Runs the same two-key query as GetDataSet and returns a dataset. The error text names
    ''' GetRecord.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDstblBoatTrip
        Try
            Dim strSqlStatementBuilder As String

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection)
                Comm.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                Comm.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                Using Adapt As New SqlDataAdapter(Comm)
                    GetRecord = New clsDstblBoatTrip()
                    Adapt.Fill(DirectCast(GetRecord, DataSet), "tblBoatTrip")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetRecord"
    ''' <summary>
    ''' Builds an equality-only WHERE from the parameter names and fills a dataset. Unlike the Like
    ''' forms, string values are compared with '=' here, so a '%' in a value is matched literally.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSqlStatementBuilder As String
            Dim aspParam As SqlParameter
            Dim liWhereParams As New List(Of String)

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' Every term is an equality test whatever the value type.
                    ' "@fldBoatTripMoonPhase" = "Full" matches only rows whose value equals
                    ' "Full".
                    liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            ' With no parameters the query has no filter and returns every row.
            If liWhereParams.Count > 0 Then
                strSqlStatementBuilder = strSqlStatementBuilder & " WHERE " & String.Join(" AND ", liWhereParams.ToArray())
            End If

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection)
                Comm.Parameters.AddRange(aspParams)

                Using Adapt As New SqlDataAdapter(Comm)
                    GetRecord = New clsDstblBoatTrip()
                    Adapt.Fill(DirectCast(GetRecord, DataSet), "tblBoatTrip")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetRecordLike"
    ''' <summary>
    ''' Same term-building as GetDataSetLike, where a String value gives LIKE and any other value
    ''' gives '=', returning a dataset.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip
        Try
            Dim strSqlStatementBuilder As String
            Dim aspParam As SqlParameter
            Dim liWhereParams As New List(Of String)

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' Wildcards in string values are used as given. A value without '%' or '_'
                    ' makes LIKE behave as an equality comparison.
                    If TypeOf aspParam.Value Is [String] Then
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                    Else
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSqlStatementBuilder = strSqlStatementBuilder & " WHERE " & String.Join(" AND ", liWhereParams.ToArray())
            End If

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection)
                Comm.Parameters.AddRange(aspParams)

                Using Adapt As New SqlDataAdapter(Comm)
                    GetRecordLike = New clsDstblBoatTrip()
                    Adapt.Fill(DirectCast(GetRecordLike, DataSet), "tblBoatTrip")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetRecord: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataRow"
    ''' <summary>
    ''' Reads the whole table inside the given transaction and returns only its first row as a typed
    ''' row, or Nothing if the table is empty. The query has no ORDER BY, so the database decides
    ''' which row comes first.
    ''' </summary>
    Friend Shared Function [GetDataRow](ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrtblBoatTrip
        ' Presetting the result to Nothing makes an empty result set return Nothing instead of
        ' raising an error.
        [GetDataRow] = Nothing

        Try
            Dim strSqlStatementBuilder As String

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Passing the transaction lets the query run on a connection that has an open
            ' transaction and see that transaction's uncommitted changes.
            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection, stTransaction)
                Using Adapt As New SqlDataAdapter(Comm)
                    Using dt As New clsDttblBoatTrip()
                        ' Fill is given the typed table directly, so its columns and types define
                        ' how the selected values are stored.
                        Adapt.Fill(dt)

                        ' Only the first row is cast to the typed row class. Further matching rows
                        ' are read but ignored.
                        If dt.Rows.Count > 0 Then
                            [GetDataRow] = CType(dt.Rows(0), clsDrtblBoatTrip)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataRow"
    ''' <summary>
    ''' Returns the first row that equals every parameter, read inside the transaction, or Nothing
    ''' when no row matches. A parameter set that does not pin the full key may match several rows,
    ''' and the one returned then depends on server order.
    ''' </summary>
    Friend Shared Function [GetDataRow](ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoatTrip
        [GetDataRow] = Nothing

        Try
            Dim strSqlStatementBuilder As String
            Dim aspParam As SqlParameter
            Dim liWhereParams As New List(Of String)

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' The equality is used for every value type, the same as the non-Like
                    ' GetRecord.
                    liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSqlStatementBuilder = strSqlStatementBuilder & " WHERE " & String.Join(" AND ", liWhereParams.ToArray())
            End If

            ' The transaction must belong to scConnection, because the command runs on that pair.
            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection, stTransaction)
                Comm.Parameters.AddRange(aspParams)

                Using Adapt As New SqlDataAdapter(Comm)
                    Using dt As New clsDttblBoatTrip()
                        Adapt.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            [GetDataRow] = CType(dt.Rows(0), clsDrtblBoatTrip)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataRowLike"
    ''' <summary>
    ''' Transactional first-row fetch using the Like term rules, where string parameters compare
    ''' with LIKE and others with '='. Returns Nothing when nothing matches.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoatTrip
        GetDataRowLike = Nothing

        Try
            Dim strSqlStatementBuilder As String
            Dim aspParam As SqlParameter
            Dim liWhereParams As New List(Of String)

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' A string value such as "Full%" can match many rows, and only the first one
                    ' the server returns is kept.
                    If TypeOf aspParam.Value Is [String] Then
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                    Else
                        liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSqlStatementBuilder = strSqlStatementBuilder & " WHERE " & String.Join(" AND ", liWhereParams.ToArray())
            End If

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection, stTransaction)
                Comm.Parameters.AddRange(aspParams)

                Using Adapt As New SqlDataAdapter(Comm)
                    Using dt As New clsDttblBoatTrip()
                        Adapt.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            ' The cast to the typed row class relies on the typed table creating
                            ' rows of that class when it is filled.
                            GetDataRowLike = CType(dt.Rows(0), clsDrtblBoatTrip)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataRow"
    ''' <summary>
    ''' Looks up one row by sheet ID and boat ID inside the transaction. It returns Nothing when no
    ''' row has that pair, or the first row if the pair is not unique.
    ''' </summary>
    Friend Shared Function [GetDataRow](ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDrtblBoatTrip
        [GetDataRow] = Nothing

        Try
            Dim strSqlStatementBuilder As String

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection, stTransaction)
                ' Placeholder names here must match the fixed WHERE text above exactly, including
                ' the '@'.
                Comm.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                Comm.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                Using Adapt As New SqlDataAdapter(Comm)
                    Using dt As New clsDttblBoatTrip()
                        Adapt.Fill(dt)

                        ' Rows(0) is read only after the count check, so an empty result never
                        ' raises an index error.
                        If dt.Rows.Count > 0 Then
                            [GetDataRow] = CType(dt.Rows(0), clsDrtblBoatTrip)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataTable"
    ''' <summary>
    ''' Returns every row of the table, read inside the given transaction, in a typed table. An
    ''' empty table gives an empty typed table, not Nothing.
    ''' </summary>
    Friend Shared Function [GetDataTable](ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblBoatTrip
        Try
            Dim strSqlStatementBuilder As String

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection, stTransaction)
                Using Adapt As New SqlDataAdapter(Comm)
                    GetDataTable = New clsDttblBoatTrip()
                    ' Fill(DataTable) loads rows straight into the typed table created on the line
                    ' above, and that table is the returned value.
                    Adapt.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataTableSort"
    ''' <summary>
    ''' Whole-table read inside the transaction, ordered by a caller-supplied expression that must
    ''' first pass the whitelist pattern.
    ''' </summary>
    Friend Shared Function [GetDataTableSort](ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblBoatTrip
        Try
            Dim strSqlStatementBuilder As String

            ' The check matches the other Sort routines. A bad or missing expression throws before
            ' the command is created, and the transaction is not touched.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\[\].]+(\s+(ASC|DESC))?(\s*,\s*[\w\[\].]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' With no WHERE clause the ORDER BY follows the table name directly.
            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]" & " ORDER BY " & strOrderBy

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection, stTransaction)
                Using Adapt As New SqlDataAdapter(Comm)
                    GetDataTableSort = New clsDttblBoatTrip()
                    Adapt.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataTable"
    ''' <summary>
    ''' Returns all rows equal to every given parameter, inside the transaction, as a typed table.
    ''' With no parameters the full table is returned.
    ''' </summary>
    Friend Shared Function [GetDataTable](ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip
        Try
            Dim strSqlStatementBuilder As String
            Dim aspParam As SqlParameter
            Dim liWhereParams As New List(Of String)

            strSqlStatementBuilder = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' Equality is used for strings as well, so unlike the Like routines no pattern
                    ' matching happens here.
                    liWhereParams.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSqlStatementBuilder = strSqlStatementBuilder & " WHERE " & String.Join(" AND ", liWhereParams.ToArray())
            End If

            Using Comm As New SqlCommand(strSqlStatementBuilder, scConnection, stTransaction)
                ' The same parameter objects that named the columns supply the values, so renaming
                ' a parameter changes both the column it filters and its placeholder.
                Comm.Parameters.AddRange(aspParams)

                Using Adapt As New SqlDataAdapter(Comm)
                    GetDataTable = New clsDttblBoatTrip()
                    Adapt.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataTable, the same as the other table routines, and
            ' the inner exception keeps the original failure.
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & ex.Message, ex)
        End Try
    End Function


#End Region

#End Region

End Class
