' Builds SELECT queries over the four columns of tblLocalConfig and runs them through a
' SqlDataAdapter, returning a filled typed dataset, a filled typed table, or the first typed row
' of the result. Optional SqlParameter arguments become WHERE conditions: the column name is the
' parameter name with '@' trimmed off, and conditions are joined with AND. The Like variants
' compare String values with LIKE and other values with =, while the plain variants use = for
' every parameter. The Sort variants append the caller's ORDER BY text, and methods taking a
' SqlTransaction attach it to the command so the read runs inside that transaction. Failures come
' back as an ApplicationException wrapping the original, except thread aborts, which pass through
' unchanged.
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblLocalConfig

  'Get a strongly-typed dataset containing a list of records LIKE the parameter values specified in aspParams.
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

    ' The Try also covers the parameter-name check below, so that ApplicationException reaches the
    ' caller wrapped inside the outer one from the final Catch, with the "Error retrieving data"
    ' prefix.
    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliLike As New List(Of String)
      ' The base query has no WHERE so that an empty aspParams array skips the loop, leaves
      ' aliLike empty, and returns the whole table.
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        ' The column name is taken from the parameter name, so a name without '@' would neither
        ' bind to a placeholder nor name a column correctly; it is rejected here before any SQL is
        ' sent.
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        ' Example: @LocalConfigKey holding "Path%" yields "[LocalConfigKey] LIKE @LocalConfigKey",
        ' where % and _ in the value act as wildcards; @LocalConfigID holding Integer 5 yields
        ' "[LocalConfigID] = @LocalConfigID". A Nothing or DBNull value is not a String, so it
        ' takes the = branch, which under SQL Server's default ANSI_NULLS setting matches no rows.
        If TypeOf aspParam.Value Is String Then
          ' Trim removes '@' from both ends, so the bracketed text must match a real column name
          ' exactly or the server rejects the query.
          aliLike.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
        Else
          aliLike.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next
      If aliLike.Count > 0 Then
        ' Two parameters give " WHERE [LocalConfigKey] LIKE @LocalConfigKey AND [LocalConfigID] =
        ' @LocalConfigID"; the conditions appear in the order the parameters were passed.
        strSQL &= " WHERE " & Join(aliLike.ToArray, " AND ")
      End If
      ' No transaction is set on this command, so if the connection has a pending local
      ' transaction ADO.NET refuses to execute it; callers inside a transaction need the overloads
      ' that take a SqlTransaction.
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection)
        ' The caller's own parameter objects are attached rather than copies; a SqlParameter can
        ' belong to one parameter collection at a time, so the same objects cannot be added to
        ' another command while this one holds them.
        scmSelectCommand.Parameters.AddRange(aspParams)
        ' Fill opens the connection if it is closed and closes it again afterwards; an already
        ' open connection is left open.
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataSetLike = New clsDstblLocalConfig
          ' Rows go into the dataset table named tblLocalConfig, which Fill creates if the dataset
          ' has none by that name; assigning to the function name sets the return value.
          sdaSelectAdapter.Fill(GetDataSetLike, "tblLocalConfig")
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      ' A bare Throw keeps the abort unwrapped, so the ApplicationException handler below does not
      ' swallow or rename it.
      Throw
    Catch expException As Exception
      ' The original exception is kept as InnerException, and its message is appended so the outer
      ' text alone says what went wrong.
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  'Get a strongly-typed dataset containing a list of records LIKE the parameter values specified in aspParams, sorted with strOrderBy.
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

    ' Same filtering as GetDataSetLike, with the caller's sort text appended after the WHERE
    ' clause.
    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliLike As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        If TypeOf aspParam.Value Is String Then
          aliLike.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
        Else
          aliLike.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next
      If aliLike.Count > 0 Then
        strSQL &= " WHERE " & Join(aliLike.ToArray, " AND ")
      End If
      ' ORDER BY must come after WHERE, so it is appended last. strOrderBy is inserted as raw SQL
      ' text, not as a parameter, so it must be a valid column list such as "[LocalConfigKey]
      ' DESC"; an empty string leaves a bare ORDER BY that the server rejects, which surfaces as
      ' the wrapped ApplicationException.
      strSQL &= " ORDER BY " & strOrderBy
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataSetLikeSort = New clsDstblLocalConfig
          sdaSelectAdapter.Fill(GetDataSetLikeSort, "tblLocalConfig")
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Takes no filter, so the result holds every row of the table in a dataset, read without a
  ''' transaction.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection) As clsDstblLocalConfig

    Try

      'Fill dataset with record data.
      Dim strSQL As String
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetRecord = New clsDstblLocalConfig
          sdaSelectAdapter.Fill(GetRecord, "tblLocalConfig")
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetRecord: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Every condition uses =, including String values, so % or _ in a value is matched literally
  ''' rather than as a wildcard; with no parameters the whole table is returned.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

    Try

      'Get record data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        ' Example: @LocalConfigMachine holding "PC1" yields "[LocalConfigMachine] =
        ' @LocalConfigMachine".
        aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetRecord = New clsDstblLocalConfig
          sdaSelectAdapter.Fill(GetRecord, "tblLocalConfig")
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetRecord: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  'Get a strongly-typed dataset containing records LIKE values
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

    ' Builds the same query as GetDataSetLike: String values use LIKE and other values use =, and
    ' the result is a dataset read without a transaction.
    Try

      'Get record data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        If TypeOf aspParam.Value Is String Then
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
        Else
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetRecordLike = New clsDstblLocalConfig
          sdaSelectAdapter.Fill(GetRecordLike, "tblLocalConfig")
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetRecord: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Returns the first row of the unfiltered table, or Nothing when the table is empty; with no
  ''' ORDER BY, the query does not fix which row comes first.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrtblLocalConfig

    ' Setting Nothing before the Try makes an empty result return Nothing instead of raising an
    ' error.
    GetDataRow = Nothing
    Try

      'Get table data.
      Dim strSQL As String
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      ' Passing stTransaction lets the read run on a connection with an open transaction and see
      ' its uncommitted changes; a Nothing transaction is accepted when none is pending.
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          Using dttblLocalConfig As New clsDttblLocalConfig
            sdaSelectAdapter.Fill(dttblLocalConfig)
            ' Checking the count first avoids an index error on Rows(0) when nothing matched.
            If dttblLocalConfig.Rows.Count > 0 Then
              GetDataRow = dttblLocalConfig.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataRow: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Exact-match filter as in GetRecord, run inside stTransaction; of the matching rows, only the
  ''' first is returned, and Nothing when none match.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblLocalConfig

    GetDataRow = Nothing
    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      ' Each parameter becomes a "[Column] = @Column" condition with no LIKE handling, so this
      ' suits key lookups such as @LocalConfigID.
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          Using dttblLocalConfig As New clsDttblLocalConfig
            sdaSelectAdapter.Fill(dttblLocalConfig)
            If dttblLocalConfig.Rows.Count > 0 Then
              GetDataRow = dttblLocalConfig.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataRow: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Returns the first row matching the mixed LIKE and = filter, or Nothing; a wildcard pattern can
  ''' match several rows, and the query does not decide which of them comes first.
  ''' </summary>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblLocalConfig

    GetDataRowLike = Nothing
    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        ' String values get LIKE, so "%" alone matches any non-null value in that column.
        If TypeOf aspParam.Value Is String Then
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
        Else
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          Using dttblLocalConfig As New clsDttblLocalConfig
            sdaSelectAdapter.Fill(dttblLocalConfig)
            If dttblLocalConfig.Rows.Count > 0 Then
              GetDataRowLike = dttblLocalConfig.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataRow: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Fills a typed table directly with the whole unfiltered table, inside the given transaction.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblLocalConfig

    Try

      'Get table data.
      Dim strSQL As String
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataTable = New clsDttblLocalConfig
          ' Filling the typed table itself, rather than a dataset, maps result columns to its
          ' columns by name.
          sdaSelectAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataTable: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' The unfiltered table sorted by strOrderBy; ORDER BY sits in the base string because there is
  ''' no WHERE clause to place before it.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblLocalConfig

    Try

      'Get table data.
      Dim strSQL As String
      ' The leading space before FROM keeps the two string pieces from running together, since the
      ' column list has no trailing space here.
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue]" &
               " FROM [tblLocalConfig] ORDER BY " & strOrderBy
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataTableSort = New clsDttblLocalConfig
          sdaSelectAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataTable: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Exact-match filter as in GetDataRow, but every matching row is returned in a typed table
  ''' rather than just the first.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblLocalConfig

    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataTable = New clsDttblLocalConfig
          sdaSelectAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataTable: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Exact-match filter with caller-supplied sorting, run inside the transaction.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblLocalConfig

    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      ' Appended after the optional WHERE; with no parameters the text becomes "... FROM
      ' [tblLocalConfig] ORDER BY " followed by strOrderBy.
      strSQL &= " ORDER BY " & strOrderBy
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataTableSort = New clsDttblLocalConfig
          sdaSelectAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataTable: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Mixed LIKE and = filter as in GetDataTableLike's row counterpart, returning every matching row
  ''' in a typed table.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblLocalConfig

    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        If TypeOf aspParam.Value Is String Then
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
        Else
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataTableLike = New clsDttblLocalConfig
          sdaSelectAdapter.Fill(GetDataTableLike)
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataTable: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Mixed LIKE and = filter plus caller-supplied ORDER BY, returning a typed table read inside the
  ''' transaction.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblLocalConfig

    Try

      'Get table data.
      Dim strSQL As String, aspParam As SqlParameter, aliWhere As New List(Of String)
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        If TypeOf aspParam.Value Is String Then
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
        Else
          aliWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next
      If aliWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If
      ' As in the other Sort methods, strOrderBy becomes raw SQL text, so column names in it must
      ' match the table's columns.
      strSQL &= " ORDER BY " & strOrderBy
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelectCommand.Parameters.AddRange(aspParams)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataTableLikeSort = New clsDttblLocalConfig
          sdaSelectAdapter.Fill(GetDataTableLikeSort)
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataTable: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

  ''' <summary>
  ''' Fills a new typed dataset with the whole table inside the given transaction; this is the
  ''' transactional counterpart of the unfiltered GetRecord.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblLocalConfig

    Try

      'Fill dataset with table data.
      Dim strSQL As String
      strSQL = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] " & _
               "FROM [tblLocalConfig]"
      Using scmSelectCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)
          GetDataSet = New clsDstblLocalConfig
          ' The table name argument directs rows into the dataset table named tblLocalConfig
          ' instead of a default name such as "Table".
          sdaSelectAdapter.Fill(GetDataSet, "tblLocalConfig")
        End Using
      End Using

    Catch expException As Threading.ThreadAbortException
      Throw
    Catch expException As Exception
      Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: Error retrieving data from table ""tblLocalConfig"": " & expException.Message, expException)
    End Try

  End Function

End Class
