' Reads rows of tblAbsent into typed containers: a dataset (clsDstblAbsent), a data table
' (clsDttblAbsent) or a single row (clsDrtblAbsent). Every method builds a SELECT of the same five
' columns. It may narrow that SELECT with a WHERE built from the caller's SqlParameter names or
' with a fixed AbsentID filter, and may append an ORDER BY. A SqlDataAdapter then fills a new
' container from the command. The dataset methods run on the connection alone, while the row and
' table methods also bind the caller's SqlTransaction to the command; any failure other than a
' thread abort is rethrown as an ApplicationException carrying the original as its inner
' exception.
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblAbsent

#Region " Methods "

#Region " Select Methods "

    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent

        ' The Try also covers the parameter-name checks, so the ApplicationException raised for a
        ' bad name reaches the caller wrapped inside the outer ApplicationException built in the
        ' general Catch below.
        Try
            Dim strCommandText As String
            ' Holds one condition per parameter and stays empty when the ParamArray is empty.
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            ' Each parameter becomes one equality clause, in the order given. For example,
            ' @AbsentBoatID and @AbsentReasonID give "[AbsentBoatID] = @AbsentBoatID" and
            ' "[AbsentReasonID] = @AbsentReasonID".
            For Each spCurrent As SqlParameter In aspParams
                ' The column name is derived by removing the '@', and the full name is used as the
                ' SQL variable in the clause, so a name without the prefix is refused before any
                ' SQL is built.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@AbsentDate" yields the column
                ' "[AbsentDate]". The right-hand side keeps "@AbsentDate" as the placeholder that
                ' the bound parameter fills.
                lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next

            ' WHERE is added only when at least one clause exists. The clauses are joined with
            ' AND, so a row is returned only if every condition holds; two clauses give "WHERE
            ' [AbsentBoatID] = @AbsentBoatID AND [AbsentReasonID] = @AbsentReasonID".
            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            ' The command and adapter are disposed on leaving the Using blocks, while the dataset
            ' created inside them outlives both as the function's return value.
            Using scCommand As New SqlCommand(strCommandText, scConnection)
                ' The caller's own SqlParameter objects are bound, so their types, sizes and
                ' values reach the server exactly as the caller set them. A SqlParameter can
                ' belong to only one parameter collection at a time, so these same objects cannot
                ' be added to another command while this one still holds them.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The function value is assigned before Fill. If Fill throws, the Catch wraps
                    ' the error and propagates it, so no partly filled dataset is handed back.
                    GetDataSet = New clsDstblAbsent
                    ' Fill loads the result into the table named "tblAbsent" of the typed dataset,
                    ' matching the result columns to its columns by name.
                    sdaAdapter.Fill(GetDataSet, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged rather than wrapped. The runtime raises it
            ' again at the end of the Catch anyway, and wrapping it would hide its type from
            ' callers.
            Throw
        Catch eExcept As Exception
            ' Every other failure, such as a SQL error, a broken connection or a bad parameter
            ' name, is reported as an ApplicationException whose message names the method group
            ' and the table and whose InnerException is the original.
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Applies the same equality filter as the parameter overload of GetDataSet, then appends
    ''' strOrderBy after " ORDER BY " exactly as given. It must therefore be a valid SQL sort list,
    ''' such as "[AbsentDate] DESC, [AbsentID]"; an empty string leaves a bare ORDER BY that the
    ''' server rejects, and that error is wrapped like any other.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            ' The ORDER BY comes after the WHERE to keep the SQL clauses in valid order. It is
            ' appended whether or not any parameter was passed, so with none the result is the
            ' whole table in the requested order.
            strCommandText &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDstblAbsent
                    sdaAdapter.Fill(GetDataSetSort, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                ' The test is on the runtime type of Value. A Nothing or DBNull value is not a
                ' String and takes the equality branch. A string without wildcards behaves under
                ' LIKE much as equality would, apart from LIKE's special handling of the
                ' characters %, _ and [.
                If TypeOf spCurrent.Value Is String Then
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New clsDstblAbsent
                    sdaAdapter.Fill(GetDataSetLike, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataSetLike with the caller's ORDER BY text. With no
    ''' parameters it returns all rows of tblAbsent in the requested order.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                ' Uses the same String test as GetDataSetLike, so whether a column is matched by
                ' pattern depends only on the .NET type of the value the caller placed in the
                ' parameter.
                If TypeOf spCurrent.Value Is String Then
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            ' Appended verbatim after any WHERE, so the sort may name any column or expression the
            ' server accepts over tblAbsent.
            strCommandText &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New clsDstblAbsent
                    sdaAdapter.Fill(GetDataSetLikeSort, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Fetches the rows whose AbsentID equals intAbsentID into a new dataset. The placeholder and
    ''' its name are fixed here, so no name checks are needed. An ID that matches nothing yields a
    ''' dataset whose tblAbsent table is empty, not an error.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal intAbsentID As Integer) As clsDstblAbsent

        Try
            Dim strCommandText As String
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]" & _
                             " WHERE [AbsentID] = @AbsentID"

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                ' AddWithValue infers the SQL type from the .NET Integer, so the parameter is sent
                ' as an int, and its name must match the @AbsentID placeholder in the text above.
                scCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New clsDstblAbsent
                    sdaAdapter.Fill(GetDataSet, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same ID filter with the caller's ORDER BY appended. The sort text is joined into
    ''' the statement before the command is built, so it must be valid SQL for this table.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intAbsentID As Integer) As clsDstblAbsent

        Try
            Dim strCommandText As String
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]" & _
                             " WHERE [AbsentID] = @AbsentID" & _
                             " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                scCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDstblAbsent
                    sdaAdapter.Fill(GetDataSetSort, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same ID query as the ID overload of GetDataSet and returns the same dataset shape;
    ''' only the method label in a wrapped error differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal intAbsentID As Integer) As clsDstblAbsent

        Try
            Dim strCommandText As String
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]" & _
                             " WHERE [AbsentID] = @AbsentID"

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                scCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New clsDstblAbsent
                    sdaAdapter.Fill(GetRecord, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Returns the same equality-filtered result as the parameter overload of GetDataSet, under the
    ''' GetRecord label. Nothing limits the result to one row, so if several rows match, all of them
    ''' land in the table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New clsDstblAbsent
                    sdaAdapter.Fill(GetRecord, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' LIKE-capable counterpart of the parameter overload of GetRecord, following the same rule as
    ''' GetDataSetLike: String values use LIKE and all other values use equality.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                If TypeOf spCurrent.Value Is String Then
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strCommandText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New clsDstblAbsent
                    sdaAdapter.Fill(GetRecordLike, "tblAbsent")
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Loads all of tblAbsent inside the caller's transaction and returns its first row, or Nothing
    ''' when the table is empty. With no ORDER BY the server decides which row comes first, so
    ''' callers should not rely on getting a particular one.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrtblAbsent

        ' Starts as Nothing so the empty case needs no separate branch. It is set only when Fill
        ' returned at least one row.
        Dim drtblAbsent As clsDrtblAbsent = Nothing

        Try
            Dim strCommandText As String
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            ' Passing the transaction makes the read part of it. When the connection has a pending
            ' local transaction, SqlClient refuses to run a command not enlisted in it, so
            ' stTransaction must be that transaction; when there is none, Nothing can be passed.
            Using scCommand As New SqlCommand(strCommandText, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fill is given the typed table directly, so the rows go into that table's own
                    ' columns rather than into a dataset.
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        ' The count is checked before indexing, because Rows(0) on an empty table
                        ' would throw.
                        If dttblAbsent.Rows.Count > 0 Then
                            ' The DataRow from Rows(0) is converted to clsDrtblAbsent on
                            ' assignment. Only this first row is kept, and any other rows read are
                            ' dropped.
                            drtblAbsent = dttblAbsent.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

        Return drtblAbsent

    End Function

    ''' <summary>
    ''' Follows the same single-row pattern as the previous overload, but filters by equality on
    ''' each parameter. With several matches only the first returned row is kept, and with none the
    ''' result is Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblAbsent

        Dim drtblAbsent As clsDrtblAbsent = Nothing

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            ' The transaction is attached here as in the parameterless overload, and the caller's
            ' parameters are bound only after the command text is complete.
            Using scCommand As New SqlCommand(strCommandText, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        If dttblAbsent.Rows.Count > 0 Then
                            drtblAbsent = dttblAbsent.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

        Return drtblAbsent

    End Function

    ''' <summary>
    ''' Single-row version of GetDataSetLike that runs inside the transaction. String values are
    ''' matched with LIKE and others with equality, and the result is the first returned row or
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblAbsent

        Dim drtblAbsent As clsDrtblAbsent = Nothing

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                If TypeOf spCurrent.Value Is String Then
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strCommandText, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        If dttblAbsent.Rows.Count > 0 Then
                            drtblAbsent = dttblAbsent.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

        Return drtblAbsent

    End Function

    ''' <summary>
    ''' Returns the row with the given AbsentID, read inside the transaction, or Nothing if no row
    ''' has that ID. If several rows shared the ID, only the first returned would come back.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intAbsentID As Integer) As clsDrtblAbsent

        Dim drtblAbsent As clsDrtblAbsent = Nothing

        Try
            Dim strCommandText As String
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]" & _
                             " WHERE [AbsentID] = @AbsentID"

            Using scCommand As New SqlCommand(strCommandText, scConnection, stTransaction)
                ' Fills the @AbsentID placeholder in the text above from intAbsentID; the name
                ' must stay identical in both places.
                scCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        If dttblAbsent.Rows.Count > 0 Then
                            drtblAbsent = dttblAbsent.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

        Return drtblAbsent

    End Function

    ''' <summary>
    ''' Returns every row of tblAbsent as a new typed table read within the caller's transaction. An
    ''' empty table yields an empty result rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblAbsent

        Try
            Dim strCommandText As String
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            Using scCommand As New SqlCommand(strCommandText, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New clsDttblAbsent
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table ordered by the caller's strOrderBy, which is joined into the statement
    ''' as given. With no WHERE, the ORDER BY follows FROM directly.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblAbsent

        Try
            Dim strCommandText As String
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]" & _
                             " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strCommandText, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDttblAbsent
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

    ''' <summary>
    ''' Table form of the equality filter: each '@'-named parameter restricts the column of the same
    ''' name, and all the conditions are joined with AND. With no parameters every row is returned,
    ''' and the read runs inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent

        Try
            Dim strCommandText As String
            Dim lstrWhereClause As New List(Of String)
            strCommandText = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote]" & _
                             " FROM [tblAbsent]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If
                lstrWhereClause.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next

            If lstrWhereClause.Count > 0 Then
                strCommandText &= " WHERE " & Join(lstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strCommandText, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New clsDttblAbsent
                    ' Fill returns the number of rows loaded, but that count is discarded here, so
                    ' callers read Rows.Count on the returned table instead.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch eExcept As Threading.ThreadAbortException
            Throw
        Catch eExcept As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & eExcept.Message, eExcept)
        End Try

    End Function

#End Region

#End Region

End Class
