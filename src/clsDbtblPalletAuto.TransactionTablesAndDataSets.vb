Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblPalletAuto

#Region "Select Methods"

    ''' <summary>
    ''' Returns the rows whose columns equal each parameter's value, in a new typed table. Each
    ''' parameter name must be "@" followed by a column name.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDbtblPalletAuto.clsDttblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                ' Every parameter is checked before the command is run, so one badly named
                ' parameter fails the whole call and no query is sent. The exception is raised
                ' inside the Try, so the caller receives it wrapped in a second
                ' ApplicationException.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The column name is the parameter name with '@' removed, so each parameter
                    ' must be named after a column of tblPalletAuto. For example
                    ' "@fldPalletAutoSpeciesID" gives "[fldPalletAutoSpeciesID] =
                    ' @fldPalletAutoSpeciesID". Trim removes '@' from both ends of the name, not
                    ' just the front.
                    aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                ' Several parameters are joined with AND, so a row must match all of them. With no
                ' parameters no WHERE is added and every row is returned. Passing the same column
                ' twice repeats its condition.
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same parameter objects that produced the WHERE text are attached here, so
                ' the names in the SQL and in the collection always agree. An empty array adds
                ' nothing.
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dttblPalletAuto As New clsDttblPalletAuto

                    ' Fill opens the connection if it is closed and closes it again afterwards,
                    ' and it leaves an already open connection open. A given transaction must
                    ' belong to scConnection. If the connection has a pending transaction, the
                    ' command must be given that transaction, or SqlClient refuses to run it.
                    adpt.Fill(dttblPalletAuto)
                    Return dttblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Rethrown unchanged so a thread abort is not reported as a data error. The runtime
            ' re-raises it at the end of the handler in any case.
            Throw
        Catch ex As Exception
            ' The original exception is kept as the inner exception, so its details and stack
            ' trace remain available.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same filter as GetDataTable, with the rows sorted by strOrderBy after it passes SafeOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDbtblPalletAuto.clsDttblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                ' The WHERE clause must be added before ORDER BY, which is appended next, because
                ' SQL Server rejects the clauses in the other order.
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Add ORDER BY clause to SQL statement
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dttblPalletAuto As New clsDttblPalletAuto

                    adpt.Fill(dttblPalletAuto)
                    Return dttblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataTable, except that string-valued parameters are matched with LIKE.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDbtblPalletAuto.clsDttblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Only string values are compared with LIKE, so any % or _ wildcards must
                    ' already be in the value, as in "Salm%". A string without wildcards behaves
                    ' like an equality test. Numbers, booleans and DBNull use "=". A DBNull value
                    ' compared with "=" matches no rows under SQL Server's default ANSI_NULLS
                    ' setting.
                    If TypeOf spParam.Value Is System.String Then
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dttblPalletAuto As New clsDttblPalletAuto

                    adpt.Fill(dttblPalletAuto)
                    Return dttblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Matches string values with LIKE and sorts the result by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDbtblPalletAuto.clsDttblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is System.String Then
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Add ORDER BY clause to SQL statement
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dttblPalletAuto As New clsDttblPalletAuto

                    adpt.Fill(dttblPalletAuto)
                    Return dttblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row in a new clsDstblPalletAuto. A call with only the connection and
    ''' transaction binds to this overload rather than the ParamArray one.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction) As clsDstblPalletAuto

        Dim strSQL As String 'SQL Command statement to be executed

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Execute SELECT command (no params needed)
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    ' Rows go into the table named "tblPalletAuto" inside the data set. If the
                    ' data set has no table of that name the adapter creates one, so the name must
                    ' match the typed table for the rows to land there.
                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row, sorted by strOrderBy after it passes SafeOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction) As clsDstblPalletAuto

        Dim strSQL As String 'SQL Command statement to be executed

        ' SafeOrderBy runs inside the Try, so an invalid sort expression reaches the caller
        ' wrapped in a second ApplicationException, with the original as its inner exception.
        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]" & _
                     " ORDER BY " & SafeOrderBy(strOrderBy)

            'Execute SELECT command (no params needed)
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows matching every parameter by equality. Each parameter name must be "@"
    ''' followed by a column name.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same filter as the ParamArray GetDataSet, with the rows sorted by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Add ORDER BY clause to SQL statement
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same as the ParamArray GetDataSet, except that string values are matched with LIKE.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is System.String Then
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Matches string values with LIKE and sorts the result by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is System.String Then
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Add ORDER BY clause to SQL statement
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' With no filter this returns every row of the table, the same rows as GetDataSet.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction) As clsDstblPalletAuto

        Dim strSQL As String 'SQL Command statement to be executed

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Execute SELECT command (no params needed)
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns all rows whose columns equal every parameter value. Nothing limits the result to a
    ''' single row.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same as GetRecord, except that string values are matched with LIKE.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletAuto

        Dim strSQL As String             'SQL Command statement to be executed
        Dim aslstWhereClause As New List(Of String)     'List of Where clause(s) in SQL statement
        Dim spParam As SqlParameter     'ADO.NET SqlParameter to be appended to the SqlCommand

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Define WHERE clause(s) based on what SqlParameter(s) were passed
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is System.String Then
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        aslstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next spParam

            'Add WHERE clause(s) to SQL statement
            If aslstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(aslstWhereClause.ToArray(), " AND ")
            End If

            'Execute SELECT command
            Using cmdD As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdD.Parameters.AddRange(aspParams)
                Using adpt As New SqlDataAdapter(cmdD)
                    Dim dstblPalletAuto As New clsDstblPalletAuto

                    adpt.Fill(dstblPalletAuto, "tblPalletAuto")
                    Return dstblPalletAuto
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Fill Methods"

    ''' <summary>
    ''' Loads every row into dsDataSet using its own connection from g_strConnectionString, outside
    ''' any caller's transaction. Rows are added to the existing table, so calling this twice on a
    ''' table without a primary key duplicates them, while with a primary key the matching rows are
    ''' refreshed.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        Dim strSQL As String 'SQL Command statement to be executed

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]"

            'Execute SELECT command (no params needed)
            Using cnPrimary As New SqlConnection(g_strConnectionString)
                ' The Using block closes the connection even when Fill throws, so the explicit
                ' Close further down is not needed on the error path.
                cnPrimary.Open()
                Using cmdD As New SqlCommand(strSQL, cnPrimary)
                    Using adpt As New SqlDataAdapter(cmdD)
                        adpt.Fill(dsDataSet, "tblPalletAuto")
                    End Using
                End Using
                cnPrimary.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.Fill: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same as Fill, with the rows sorted by strOrderBy. An invalid sort expression throws before
    ''' any connection is opened.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        Dim strSQL As String 'SQL Command statement to be executed

        Try
            'Building SQL statement
            strSQL = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" & _
                     " FROM [tblPalletAuto]" & _
                     " ORDER BY " & SafeOrderBy(strOrderBy)

            'Execute SELECT command (no params needed)
            Using cnPrimary As New SqlConnection(g_strConnectionString)
                cnPrimary.Open()
                Using cmdD As New SqlCommand(strSQL, cnPrimary)
                    Using adpt As New SqlDataAdapter(cmdD)
                        adpt.Fill(dsDataSet, "tblPalletAuto")
                    End Using
                End Using
                cnPrimary.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletAuto.Fill: Error retrieving data from table ""tblPalletAuto"": " & _
                            ex.Message, ex)
        End Try

    End Sub

#End Region

    'Only column names, brackets, commas, dots and ASC/DESC may be used for sorting
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' Null, empty or blank text gives "(SELECT NULL)", which sorts the rows in no particular
        ' order. Any other text may hold only word characters, whitespace, brackets,
        ' commas and dots. For example "[fldPalletAutoQTY] DESC, fldPalletAutoMinSize" passes, and
        ' "fldPalletAutoQTY-1" throws because of the '-'.
        If String.IsNullOrWhiteSpace(strOrderBy) Then
            Return "(SELECT NULL)"
        End If
        If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        Return strOrderBy
    End Function

End Class
