Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblPalletStatus

#Region "Table Update Methods"
  ' **********************************************************************************
  '   Update
  '     Description:  This method updates an existing datarow to the 
  '                   "tblPalletStatus" table.  The row is identified by
  '                   the primary key value(s).
  '     Parameters:   Connection
  '                   Transaction
  '                   clsDrtblPalletStatus object to update
  ' **********************************************************************************		
  Friend Shared Sub Update( _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal drRow As clsDrtblPalletStatus)

    ' The caller owns scConnection and stTransaction. The connection must already be open, and a
    ' transaction, when given, must belong to it. This method never opens, commits or closes
    ' either of them.
    Try
      ' Only the description is written. [PalletStatus] is the match key, so this overload cannot
      ' change it. A key that matches no row updates nothing and raises no error, because the
      ' affected-row count is discarded.
      Dim strSQL As String = "UPDATE [tblPalletStatus] SET " & _
            "[PalletstatusDescription] = @PalletstatusDescription " & _
            "WHERE [PalletStatus] = @PalletStatus"

      Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        cmCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
        ' No size is given for NVarChar, so the parameter size follows the length of the value
        ' sent.
        cmCommand.Parameters.Add("@PalletstatusDescription", SqlDbType.NVarChar).Value = drRow("PalletstatusDescription")
        cmCommand.ExecuteNonQuery()
      End Using

    Catch Exc As System.Threading.ThreadAbortException
      ' Rethrown unwrapped so a thread abort reaches the caller as itself rather than inside an
      ' ApplicationException.
      Throw

    Catch Exc As Exception
      ' The original exception is kept as InnerException. Its message is also appended so the text
      ' alone names the cause.
      Throw New System.ApplicationException( _
        "clsDbtblPalletStatus.Update: Error updating record in table """ & _
        "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try
  End Sub

  ' **********************************************************************************
  '   Update
  '     Description:  This method updates an existing record in the 
  '                   "tblPalletStatus" table.  The record is identified by
  '                   the primary key value(s).
  '     Parameters:   Connection
  '                   Transaction
  '                   Current value of [PalletStatus]
  '                   Optional name-value pairs where name is column name and
  '                   value is new value of column.  The value of [PalletStatus] may
  '                   be changed by setting the "PalletStatus" value in this list.
  ' **********************************************************************************
  Friend Shared Sub Update( _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal intPalletStatus As Integer, _
    ByVal ParamArray aspParams As SqlParameter())

    ' The SET list is built only from aspParams, so at least one parameter must be passed for the
    ' statement to have anything after SET. The caller owns the connection and transaction, as in
    ' the other Update.
    Dim strSQL As String
    Dim lstColumns As New List(Of String)

    Try
      ' Validate column name
      For Each spParam As SqlParameter In aspParams
        ' Column names are taken from the parameter names, so each name must be "@" followed by
        ' the exact column name. Example: "@PalletstatusDescription" becomes
        ' "[PalletstatusDescription] = @PalletstatusDescription".
        If Not spParam.ParameterName.StartsWith("@") Then
          ' This throw is inside the Try, so callers receive it wrapped again by the outer
          ' ApplicationException handler.
          Throw New System.ApplicationException( _
            "Parameter name missing leading '@'. " & _
            "Parameter: " & spParam.ParameterName)
        Else
          lstColumns.Add("[" & _
            spParam.ParameterName.TrimStart(New Char() {"@"c}) & _
            "] = " & spParam.ParameterName)
        End If
      Next

      ' Assemble SQL statement
      strSQL = "UPDATE [tblPalletStatus] SET " & _
        String.Join(", ", lstColumns.ToArray()) & _
        " WHERE [PalletStatus] = @CurrentPalletStatus"
      Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        ' @CurrentPalletStatus holds the current key that selects the row. It is added before the
        ' caller's parameters.
        cmCommand.Parameters.Add("@CurrentPalletStatus", SqlDbType.Int).Value = intPalletStatus
        ' A SqlParameter can belong to only one parameter collection at a time, so pass new
        ' parameter objects to each call.
        cmCommand.Parameters.AddRange(aspParams)
        ' Execute query
        cmCommand.ExecuteNonQuery()
      End Using

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
        "clsDbtblPalletStatus.Update: Error updating record in table """ & _
        "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try
  End Sub

#End Region

#Region "Table GetData Methods"

  ' ********************************************************************************
  '   CheckOrderBy
  '     Description:  Accepts only column names, brackets, commas and sort
  '                   keywords in an order by clause.
  ' ********************************************************************************
  Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
    ' Nothing, an empty and a blank string sort by the primary key. Any other text may hold only
    ' word characters, whitespace, square brackets, commas and periods. "[PalletStatus] DESC, PalletstatusDescription" passes,
    ' while text with quotes, semicolons, dashes or parentheses, such as
    ' "LEN(PalletstatusDescription)", is rejected. Only the characters are checked, not whether
    ' the names are real columns.
    If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[PalletStatus]"
    If strOrderBy IsNot Nothing AndAlso _
        Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
      Throw New System.ApplicationException( _
            "Invalid order by clause: " & strOrderBy)
    End If
    ' The clause is returned as given and goes into the SQL text verbatim, because column names
    ' and sort keywords cannot be sent as SQL parameters.
    Return strOrderBy
  End Function

  ' ********************************************************************************
  '   GetDataRow
  '     Description:  This method queries 0 or 1 record from the table
  '                   "tblPalletStatus" and returns a clsDrtblPalletStatus object.
  ' ********************************************************************************	
  Friend Shared Function GetDataRow() As clsDrtblPalletStatus
    ' With no WHERE or ORDER BY, this returns whichever row the server sends first, or Nothing
    ' when the table is empty.
    Dim drRow As clsDrtblPalletStatus = Nothing

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      ' Each read opens its own connection from g_strConnectionString, so it runs outside any
      ' transaction a caller holds for the Update methods.
      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)

          Using adRows As New SqlDataAdapter(cmCommand)

            Using dtTable As New clsDttblPalletStatus()
              ' Execute query
              adRows.Fill(dtTable)

              ' Only the first row is kept; any further rows are dropped.
              If dtTable.Rows.Count > 0 Then
                ' We fetched one row, so return it 
                drRow = CType(dtTable.Rows(0), clsDrtblPalletStatus)
              End If

            End Using ' dtTable As New clsDttblPalletStatus()
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)
    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataRow: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (drRow)
  End Function

  ' *********************************************************************************
  '   GetDataRow Overload
  '     Description:  This method queries 0 or 1 record from the table
  '                   "tblPalletStatus" and returns a clsDrtblPalletStatus object.
  '     Parameters:   Optional list of SqlParameter objects containing
  '                   a "where" condition.  All conditions are combined
  '                   with "AND".
  ' *********************************************************************************
  Friend Shared Function GetDataRow( _
      ByVal ParamArray aspParams As SqlParameter()) _
      As clsDrtblPalletStatus
    ' Every parameter becomes an equality test, and the tests are joined with AND. The first
    ' matching row is returned, in no set order when several match, or Nothing when none match.
    Dim drRow As clsDrtblPalletStatus = Nothing

    Try
      Dim strSQL As String
      Dim spParam As SqlParameter
      Dim lstColumns As New List(Of String)

      strSQL = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New System.ApplicationException( _
                "Parameter name missing leading '@'. " & _
                "Parameter: " & spParam.ParameterName)
        Else
          ' Trim removes "@" from both ends of the name, whereas Update uses TrimStart and removes
          ' only the leading one.
          lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] = " & _
                spParam.ParameterName)
        End If
      Next

      ' With no parameters the WHERE clause is left out and every row is read.
      If lstColumns.Count > 0 Then
        ' Example: parameters "@PalletStatus" and "@PalletstatusDescription" give "WHERE
        ' [PalletStatus] = @PalletStatus AND [PalletstatusDescription] =
        ' @PalletstatusDescription".
        strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          ' The same objects supply both the names in the SQL text and the values, so every
          ' placeholder in the text has a matching parameter.
          cmCommand.Parameters.AddRange(aspParams)

          Using adRows As New SqlDataAdapter(cmCommand)

            Using dtTable As New clsDttblPalletStatus()
              ' Execute query
              adRows.Fill(dtTable)

              If dtTable.Rows.Count > 0 Then
                ' We fetched one row, so return it 
                drRow = CType(dtTable.Rows(0), clsDrtblPalletStatus)
              End If

            End Using ' dtTable As New clsDttblPalletStatus()
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataRow: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (drRow)
  End Function

  ' *********************************************************************************
  '   GetDataRowLike Overload
  '     Description:  This method queries 0 or 1 record from the table
  '                   "tblPalletStatus" and returns a clsDrtblPalletStatus object.
  '     Parameters:   Optional list of SqlParameter objects containing
  '                   a "where" condition.  All conditions are combined
  '                   with "AND".
  ' *********************************************************************************
  Friend Shared Function GetDataRowLike( _
      ByVal ParamArray aspParams As SqlParameter()) _
      As clsDrtblPalletStatus
    ' This is the same as GetDataRow with parameters, except that string values are compared with
    ' LIKE. The first matching row is returned, or Nothing.
    Dim drRow As clsDrtblPalletStatus = Nothing

    Try
      Dim strSQL As String
      Dim spParam As SqlParameter
      Dim lstColumns As New List(Of String)

      strSQL = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New System.ApplicationException( _
                "Parameter name missing leading '@'. " & _
                "Parameter: " & spParam.ParameterName)
        Else
          ' Only a String value gives LIKE. Any other value, including DBNull or Nothing, gives
          ' "=". The pattern is used exactly as passed, with no wildcards added, so "Fro%" matches
          ' descriptions starting with "Fro" while "Fro" alone matches only that text.
          If TypeOf spParam.Value Is String Then
            lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] LIKE " & spParam.ParameterName)
          Else
            lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] = " & spParam.ParameterName)
          End If
        End If
      Next

      If lstColumns.Count > 0 Then
        strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          cmCommand.Parameters.AddRange(aspParams)

          Using adRows As New SqlDataAdapter(cmCommand)

            Using dtTable As New clsDttblPalletStatus()
              ' Execute query
              adRows.Fill(dtTable)

              If dtTable.Rows.Count > 0 Then
                ' We fetched one row, so return it 
                drRow = CType(dtTable.Rows(0), clsDrtblPalletStatus)
              End If

            End Using ' dtTable As New clsDttblPalletStatus()
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataRow: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (drRow)
  End Function

  ' *********************************************************************************
  '   GetDataRow Overload
  '     Description:  This method queries 0 or 1 record from the table
  '                   "tblPalletStatus" and returns a clsDrtblPalletStatus object.
  '     Parameters:   Value of [PalletStatus]
  ' *********************************************************************************
  Friend Shared Function GetDataRow( _
      ByVal intPalletStatus As Integer) _
      As clsDrtblPalletStatus
    ' The row is selected by [PalletStatus] alone. Nothing is returned when no row has that value.
    Dim drRow As clsDrtblPalletStatus = Nothing

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          ' AddWithValue infers SqlDbType.Int from the Integer argument, matching the Int type
          ' used by Update.
          cmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

          Using adRows As New SqlDataAdapter(cmCommand)

            Using dtTable As New clsDttblPalletStatus()
              ' Execute query
              adRows.Fill(dtTable)

              If dtTable.Rows.Count > 0 Then
                ' We fetched one row, so return it 
                drRow = CType(dtTable.Rows(0), clsDrtblPalletStatus)
              End If

            End Using ' dtTable As New clsDttblPalletStatus()
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataRow: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (drRow)
  End Function


  ' *******************************************************************************
  '   GetDataTable
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDttblPalletStatus object.
  ' *******************************************************************************
  Friend Shared Function GetDataTable() As clsDttblPalletStatus
    ' When no rows are read the result is an empty table; on success it is never Nothing.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)

          Using adRows As New SqlDataAdapter(cmCommand)
            ' dtTable is assigned only on the success path. On failure the Catch throws, so the
            ' Return below never sees an unassigned variable.
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)
    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function

  ' *******************************************************************************
  '   GetDataTableSort
  '     Description:  This method queries 0 or more records from the table
  '                   and returns a clsDttblPalletStatus object.
  '     Parameters:   String containing order by clause
  ' *******************************************************************************
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String) _
      As clsDttblPalletStatus
    ' This reads every row, sorted by the caller's clause after CheckOrderBy has checked its
    ' characters.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]" & _
          " ORDER BY " & CheckOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)

          Using adRows As New SqlDataAdapter(cmCommand)
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)
    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function

  ' *******************************************************************************
  '   GetDataTable Overload
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDttblPalletStatus object.
  '     Parameters:   Optional list of SqlParameter objects containing
  '                   a "where" condition.  All conditions are combined
  '                   with "AND".
  ' *******************************************************************************
  Friend Shared Function GetDataTable( _
      ByVal ParamArray aspParams As SqlParameter()) _
      As clsDttblPalletStatus
    ' Each parameter becomes an equality test joined with AND. All matching rows are returned, or
    ' every row when no parameters are passed.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String
      Dim spParam As SqlParameter
      Dim lstColumns As New List(Of String)

      strSQL = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New System.ApplicationException( _
                "Parameter name missing leading '@'. " & _
                "Parameter: " & spParam.ParameterName)
        Else
          lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] = " & _
                spParam.ParameterName)
        End If
      Next

      If lstColumns.Count > 0 Then
        strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          ' A SqlParameter can belong to only one parameter collection, so callers pass new
          ' objects to each call.
          cmCommand.Parameters.AddRange(aspParams)

          Using adRows As New SqlDataAdapter(cmCommand)
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function

  ' *******************************************************************************
  '   GetDataTableSort Overload
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDttblPalletStatus object.
  '     Parameters:   Strings containing column names and sort order
  '                   Optional list of SqlParameter objects containing
  '                   a "where" condition.  All conditions are combined
  '                   with "AND".
  ' *******************************************************************************
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal ParamArray aspParams As SqlParameter()) _
      As clsDttblPalletStatus
    ' The filter is built as in GetDataTable with parameters, then the checked sort clause is
    ' applied.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String
      Dim spParam As SqlParameter
      Dim lstColumns As New List(Of String)

      strSQL = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New System.ApplicationException( _
                "Parameter name missing leading '@'. " & _
                "Parameter: " & spParam.ParameterName)
        Else
          lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] = " & _
                spParam.ParameterName)
        End If
      Next

      If lstColumns.Count > 0 Then
        strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
      End If

      ' ORDER BY is appended after the WHERE clause, because SQL requires that order.
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          cmCommand.Parameters.AddRange(aspParams)

          Using adRows As New SqlDataAdapter(cmCommand)
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function

  ' *******************************************************************************
  '   GetDataTableLike Overload
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDttblPalletStatus object.
  '     Parameters:   Optional list of SqlParameter objects containing
  '                   a "where" condition.  All conditions are combined
  '                   with "AND".
  ' *******************************************************************************
  Friend Shared Function GetDataTableLike( _
      ByVal ParamArray aspParams As SqlParameter()) _
      As clsDttblPalletStatus
    ' The filter is built as in GetDataTable with parameters, except that string values are
    ' compared with LIKE.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String
      Dim spParam As SqlParameter
      Dim lstColumns As New List(Of String)

      strSQL = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New System.ApplicationException( _
                "Parameter name missing leading '@'. " & _
                "Parameter: " & spParam.ParameterName)
        Else
          ' Only a String value gives LIKE, and callers supply any % or _ wildcards themselves.
          ' Other values, including DBNull, give "=".
          If TypeOf spParam.Value Is String Then
            lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] LIKE " & spParam.ParameterName)
          Else
            lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] = " & spParam.ParameterName)
          End If
        End If
      Next

      If lstColumns.Count > 0 Then
        strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          cmCommand.Parameters.AddRange(aspParams)

          Using adRows As New SqlDataAdapter(cmCommand)
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function

  ' *******************************************************************************
  '   GetDataTableLikeSort Overload
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDttblPalletStatus object.
  '     Parameters:   Strings containing column names and sort order
  '                   Optional list of SqlParameter objects containing
  '                   a "where" condition.  All conditions are combined
  '                   with "AND".
  ' *******************************************************************************
  Friend Shared Function GetDataTableLikeSort( _
      ByVal strOrderBy As String, _
      ByVal ParamArray aspParams As SqlParameter()) _
      As clsDttblPalletStatus
    ' This combines the LIKE filter of GetDataTableLike with the checked sort clause of
    ' GetDataTableSort.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String
      Dim spParam As SqlParameter
      Dim lstColumns As New List(Of String)

      strSQL = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New System.ApplicationException( _
                "Parameter name missing leading '@'. " & _
                "Parameter: " & spParam.ParameterName)
        Else
          ' Only a String value gives LIKE, and the pattern is used as passed. Other values give
          ' "=".
          If TypeOf spParam.Value Is String Then
            lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] LIKE " & spParam.ParameterName)
          Else
            lstColumns.Add( _
                "[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & _
                "] = " & spParam.ParameterName)
          End If
        End If
      Next

      If lstColumns.Count > 0 Then
        strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
      End If

      ' ORDER BY must follow the WHERE clause, so it is appended only after the filter is
      ' complete.
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          cmCommand.Parameters.AddRange(aspParams)

          Using adRows As New SqlDataAdapter(cmCommand)
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function

  ' *******************************************************************************
  '   GetDataTable Overload
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDttblPalletStatus object.
  '     Parameters:   Value of [PalletStatus]
  ' *******************************************************************************
  Friend Shared Function GetDataTable( _
      ByVal intPalletStatus As Integer) _
      As clsDttblPalletStatus
    ' This returns a table, not a row, holding every row whose [PalletStatus] equals the given
    ' value. The table is empty when none match.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          ' AddWithValue infers SqlDbType.Int from the Integer argument.
          cmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

          Using adRows As New SqlDataAdapter(cmCommand)
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function

  ' *******************************************************************************
  '   GetDataTableSort Overload
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDttblPalletStatus object.
  '     Parameters:   Strings containing column names and sort order
  '                   Value of [PalletStatus]
  ' *******************************************************************************
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal intPalletStatus As Integer) _
      As clsDttblPalletStatus
    ' The rows are filtered to one [PalletStatus] value and then sorted by the caller's clause, so
    ' the clause can only order rows that share that value.
    Dim dtTable As clsDttblPalletStatus

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus" & _
          " ORDER BY " & CheckOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)
          cmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

          Using adRows As New SqlDataAdapter(cmCommand)
            dtTable = New clsDttblPalletStatus()
            ' Execute query
            adRows.Fill(dtTable)
          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataTable: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dtTable)
  End Function


  ' *******************************************************************************
  '   GetDataSet
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDstblPalletStatus object.
  ' *******************************************************************************
  Friend Shared Function GetDataSet() As clsDstblPalletStatus
    ' This fills a clsDstblPalletStatus rather than a lone table. Callers read the rows from the
    ' table named "tblPalletStatus" inside it.
    Dim dsDataSet As clsDstblPalletStatus

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]"

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)

          Using adRows As New SqlDataAdapter(cmCommand)

            dsDataSet = New clsDstblPalletStatus()

            ' Execute query
            adRows.Fill(dsDataSet, "tblPalletStatus")

          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataSet: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dsDataSet)
  End Function

  ' *******************************************************************************
  '   GetDataSetSort
  '     Description:  This method queries 0 or more records from the table
  '                   "tblPalletStatus" and returns a clsDstblPalletStatus object.
  '     Parameters:   String containing order by clause
  ' *******************************************************************************
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) _
      As clsDstblPalletStatus

    ' This is the same as GetDataSet, with the checked sort clause appended. A rejected clause
    ' throws before the connection is opened.
    Dim dsDataSet As clsDstblPalletStatus

    Try
      Dim strSQL As String = "SELECT " & _
          "[PalletStatus], " & _
          "[PalletstatusDescription] " & _
          "FROM [tblPalletStatus]" & _
          " ORDER BY " & CheckOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        ' Open connection
        scConnection.Open()

        Using cmCommand As New SqlCommand(strSQL, scConnection)

          Using adRows As New SqlDataAdapter(cmCommand)

            dsDataSet = New clsDstblPalletStatus()

            ' Execute query
            adRows.Fill(dsDataSet, "tblPalletStatus")

          End Using ' adRows As New SqlDataAdapter(cmCommand)
        End Using ' cmCommand As New SqlCommand(strSQL, scConnection)
        ' Close connection
        scConnection.Close()
      End Using ' scConnection As New SqlConnection(g_strConnectionString)

    Catch Exc As System.Threading.ThreadAbortException
      Throw

    Catch Exc As Exception
      Throw New System.ApplicationException( _
            "clsDbtblPalletStatus.GetDataSet: Error retrieving data from table """ & _
            "tblPalletStatus" & """: " & Exc.Message, Exc)
    End Try

    Return (dsDataSet)
  End Function

#End Region

End Class ' clsDbtblPalletStatus
