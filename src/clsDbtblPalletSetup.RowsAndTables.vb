' Reads rows of tblPalletSetup through SqlClient and returns them as the typed row, table or
' dataset classes clsDrtblPalletSetup, clsDttblPalletSetup and clsDstblPalletSetup. Every method
' builds a SELECT of the same four columns, opens its own connection from g_strConnectionString,
' runs the query through a SqlDataAdapter and closes the connection before returning, so calls
' share no connection or command state. Filters come either as two fixed integer keys or as a
' ParamArray of SqlParameters whose names double as column names, and the Like variants switch
' string values to LIKE. Any failure other than a thread abort is rethrown as an
' ApplicationException carrying the method and table name.
Partial Friend NotInheritable Class clsDbtblPalletSetup
#Region "Retrieve - GetDataRow, GetDataTable, GetDataSet"
  ''' <summary>
  ''' Unfiltered read that keeps only the first row the adapter returns, and Nothing when the table
  ''' is empty; with no ORDER BY, the server decides which row comes first.
  ''' </summary>
  Friend Shared Function GetDataRow() As clsDrtblPalletSetup
    ' Stays Nothing unless the query yields a row, which is the "not found" result every
    ' GetDataRow overload uses.
    Dim drReturn As clsDrtblPalletSetup = Nothing

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      ' Each call opens its own connection, and End Using disposes it even when Fill throws, so
      ' the explicit Close below only runs on the success path.
      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            ' The typed table exists only to receive the fill; the method hands back just its
            ' first row.
            Using dtReturn As New clsDttblPalletSetup
              daSQL.Fill(dtReturn)

              ' The check guards Rows(0), so an empty result leaves drReturn as Nothing rather
              ' than raising an index error.
              If dtReturn.Rows.Count > 0 Then
                drReturn = dtReturn.Rows(0)
              End If
            End Using
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      ' A thread abort is rethrown unchanged so the catch-all below does not wrap it into an
      ' ApplicationException.
      Throw

    Catch e As Exception
      ' All other errors, from opening the connection through Fill, are wrapped with the method
      ' and table name, and the original is kept as InnerException.
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return drReturn
  End Function

  ''' <summary>
  ''' Equality filter built from the parameters themselves: each parameter name without its '@' is
  ''' taken as the column name, and all conditions are joined with AND. With no parameters the query
  ''' has no WHERE and returns the same row as the parameterless overload.
  ''' </summary>
  Friend Shared Function GetDataRow( _
      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
      ) As clsDrtblPalletSetup
    Dim drReturn As clsDrtblPalletSetup = Nothing

    Try
      Dim strSQL As String
      Dim lstWheres As New List(Of String)
      Dim spSQL As SqlClient.SqlParameter

      strSQL = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      'Build WHERE clauses from parameters
      For Each spSQL In aspParams
        ' The check runs inside the Try, so a name without '@' reaches the caller wrapped in the
        ' ApplicationException from the catch below, with this text after the prefix.
        If spSQL.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQL.ParameterName)
        ' Trim removes '@' from both ends, so "@PalletSetupBins" becomes "[PalletSetupBins] =
        ' @PalletSetupBins"; the name must therefore match a column of tblPalletSetup exactly.
        lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] = " & spSQL.ParameterName)
      Next

      If lstWheres.Count > 0 Then
        ' Example: parameters @PalletSetupSpecies and @PalletSetupDestination give " WHERE
        ' [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] =
        ' @PalletSetupDestination".
        strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
      End If

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          ' The same parameter objects named in the WHERE text are attached here. A SqlParameter
          ' can belong to only one command's collection, so callers should pass new parameter
          ' objects on each call.
          cmSQL.Parameters.AddRange(aspParams)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            Using dtReturn As New clsDttblPalletSetup
              daSQL.Fill(dtReturn)

              If dtReturn.Rows.Count > 0 Then
                drReturn = dtReturn.Rows(0)
              End If
            End Using
          End Using
        End Using

        ' Close here is only reached on success; the Dispose at End Using would close the
        ' connection anyway.
        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return drReturn
  End Function

  ''' <summary>
  ''' Works like the parameterised GetDataRow, but a parameter whose Value is a String is compared
  ''' with LIKE, so the caller puts any wildcards inside the value itself.
  ''' </summary>
  Friend Shared Function GetDataRowLike( _
      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
      ) As clsDrtblPalletSetup
    Dim drReturn As clsDrtblPalletSetup = Nothing

    Try
      Dim strSQL As String
      Dim lstWheres As New List(Of String)
      Dim spSQL As SqlClient.SqlParameter

      strSQL = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      'Build WHERE clauses from parameters
      For Each spSQL In aspParams
        If spSQL.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQL.ParameterName)
        ' TypeOf tests the runtime value. A String gives a LIKE clause, while integers, dates or
        ' DBNull.Value take the equality branch. Example: @Name with value "A%" gives "[Name] LIKE
        ' @Name".
        If TypeOf (spSQL.Value) Is String Then
          lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] LIKE " & spSQL.ParameterName)
        Else
          lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] = " & spSQL.ParameterName)
        End If
      Next

      If lstWheres.Count > 0 Then
        ' Mixed conditions are still joined with AND, so every LIKE and every equality must hold
        ' for a row to match.
        strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
      End If

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          cmSQL.Parameters.AddRange(aspParams)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            Using dtReturn As New clsDttblPalletSetup
              daSQL.Fill(dtReturn)

              If dtReturn.Rows.Count > 0 Then
                drReturn = dtReturn.Rows(0)
              End If
            End Using
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return drReturn
  End Function

  ''' <summary>
  ''' Fixed-key lookup on the species and destination pair; returns the first matching row, or
  ''' Nothing when no row matches.
  ''' </summary>
  Friend Shared Function GetDataRow( _
      ByVal intPalletSetupSpecies As Integer, _
      ByVal intPalletSetupDestination As Integer _
      ) As clsDrtblPalletSetup
    Dim drReturn As clsDrtblPalletSetup = Nothing

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup] " & _
          "WHERE [PalletSetupSpecies] = @PalletSetupSpecies " & _
          "AND [PalletSetupDestination] = @PalletSetupDestination"

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          ' AddWithValue infers the SQL type from the Integer argument, so both keys travel as int
          ' parameters rather than as text in the statement.
          cmSQL.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
          cmSQL.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            Using dtReturn As New clsDttblPalletSetup
              daSQL.Fill(dtReturn)

              If dtReturn.Rows.Count > 0 Then
                drReturn = dtReturn.Rows(0)
              End If
            End Using
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataRow: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return drReturn
  End Function


  ''' <summary>
  ''' Returns every row of tblPalletSetup as a new typed table; an empty table gives a table with
  ''' zero rows, not Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable() As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            ' Created inside the Using blocks but not disposed, because the caller receives it.
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    ' Only reached after a successful Fill, since every failure leaves through a Throw, so this
    ' method never returns Nothing.
    Return dtReturn
  End Function

  ''' <summary>
  ''' strOrderBy is appended after ORDER BY as it stands, so it must be text the server accepts,
  ''' such as "[PalletSetupBins] DESC, [PalletSetupID]". An empty string makes the statement fail,
  ''' and the caller sees the wrapped ApplicationException.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup] " & _
          "ORDER BY " & strOrderBy

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dtReturn
  End Function

  ''' <summary>
  ''' Table counterpart of the parameterised GetDataRow: the same name-to-column equality filter,
  ''' but it returns all matching rows.
  ''' </summary>
  Friend Shared Function GetDataTable( _
      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
      ) As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String
      Dim lstWheres As New List(Of String)
      Dim spSQL As SqlClient.SqlParameter

      strSQL = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      'Build WHERE clauses from parameters
      For Each spSQL In aspParams
        If spSQL.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQL.ParameterName)
        lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] = " & spSQL.ParameterName)
      Next

      If lstWheres.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
      End If

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          cmSQL.Parameters.AddRange(aspParams)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dtReturn
  End Function

  ''' <summary>
  ''' The equality filter of the parameterised GetDataTable with a sort added; with no parameters it
  ''' returns the whole table in the given order.
  ''' </summary>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
      ) As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String
      Dim lstWheres As New List(Of String)
      Dim spSQL As SqlClient.SqlParameter

      strSQL = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      'Build WHERE clauses from parameters
      For Each spSQL In aspParams
        If spSQL.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQL.ParameterName)
        lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] = " & spSQL.ParameterName)
      Next

      If lstWheres.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
      End If

      ' Added after the optional WHERE, the position SQL requires. It is added unconditionally, so
      ' strOrderBy may not be empty here either.
      strSQL &= " ORDER BY " & strOrderBy

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          cmSQL.Parameters.AddRange(aspParams)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dtReturn
  End Function

  ''' <summary>
  ''' Returns all matching rows. String values are compared by LIKE and other values by equality,
  ''' and the conditions are joined with AND as in the other filtered methods.
  ''' </summary>
  Friend Shared Function GetDataTableLike( _
      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
      ) As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String
      Dim lstWheres As New List(Of String)
      Dim spSQL As SqlClient.SqlParameter

      strSQL = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      'Build WHERE clauses from parameters
      For Each spSQL In aspParams
        If spSQL.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQL.ParameterName)
        If TypeOf (spSQL.Value) Is String Then
          lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] LIKE " & spSQL.ParameterName)
        Else
          lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] = " & spSQL.ParameterName)
        End If
      Next

      If lstWheres.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
      End If

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          ' The parameters are attached unchanged, so a LIKE pattern such as "A%" reaches the
          ' server exactly as the caller wrote it.
          cmSQL.Parameters.AddRange(aspParams)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dtReturn
  End Function

  ''' <summary>
  ''' Combines GetDataTableLike's filter with a trailing ORDER BY taken from strOrderBy.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
      ) As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String
      Dim lstWheres As New List(Of String)
      Dim spSQL As SqlClient.SqlParameter

      strSQL = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      'Build WHERE clauses from parameters
      For Each spSQL In aspParams
        If spSQL.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQL.ParameterName)
        If TypeOf (spSQL.Value) Is String Then
          lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] LIKE " & spSQL.ParameterName)
        Else
          lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] = " & spSQL.ParameterName)
        End If
      Next

      If lstWheres.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
      End If

      ' Must follow the WHERE text; appending it before the filter loop would put ORDER BY ahead
      ' of WHERE, and the statement would fail.
      strSQL &= " ORDER BY " & strOrderBy

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          cmSQL.Parameters.AddRange(aspParams)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dtReturn
  End Function

  ''' <summary>
  ''' Table form of the species and destination lookup: all rows matching both integers, and an
  ''' empty table when none do.
  ''' </summary>
  Friend Shared Function GetDataTable( _
      ByVal intPalletSetupSpecies As Integer, _
      ByVal intPalletSetupDestination As Integer _
      ) As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup] " & _
          "WHERE [PalletSetupSpecies] = @PalletSetupSpecies " & _
          "AND [PalletSetupDestination] = @PalletSetupDestination"


      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          cmSQL.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
          cmSQL.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dtReturn
  End Function

  ''' <summary>
  ''' Same fixed-key filter with the sort text placed after both conditions in a single literal;
  ''' strOrderBy follows the rules given for GetDataTableSort.
  ''' </summary>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal intPalletSetupSpecies As Integer, _
      ByVal intPalletSetupDestination As Integer _
      ) As clsDttblPalletSetup
    Dim dtReturn As clsDttblPalletSetup

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup] " & _
          "WHERE [PalletSetupSpecies] = @PalletSetupSpecies " & _
          "AND [PalletSetupDestination] = @PalletSetupDestination " & _
          "ORDER BY " & strOrderBy

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          cmSQL.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
          cmSQL.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)

          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dtReturn = New clsDttblPalletSetup
            daSQL.Fill(dtReturn)
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dtReturn
  End Function


  ''' <summary>
  ''' Fills a typed dataset instead of a bare table, with the rows going into its table named
  ''' "tblPalletSetup".
  ''' </summary>
  Friend Shared Function GetDataSet() As clsDstblPalletSetup
    Dim dsReturn As clsDstblPalletSetup

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dsReturn = New clsDstblPalletSetup
            ' The second argument names the target table; Fill loads rows into the dataset table
            ' of that name and adds one if the dataset has none.
            daSQL.Fill(dsReturn, "tblPalletSetup")
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dsReturn
  End Function

  ''' <summary>
  ''' Dataset form of the sorted read; strOrderBy follows the same rules as in GetDataTableSort.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblPalletSetup
    Dim dsReturn As clsDstblPalletSetup

    Try
      Dim strSQL As String = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup] " & _
          "ORDER BY " & strOrderBy

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dsReturn = New clsDstblPalletSetup
            daSQL.Fill(dsReturn, "tblPalletSetup")
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dsReturn
  End Function

  ''' <summary>
  ''' Dataset form of the parameter-name equality filter; zero parameters return the whole table.
  ''' </summary>
  Friend Shared Function GetDataSet( _
      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
      ) As clsDstblPalletSetup
    Dim dsReturn As clsDstblPalletSetup

    Try
      Dim strSQL As String
      Dim lstWheres As New List(Of String)
      Dim spSQL As SqlClient.SqlParameter

      strSQL = _
          "SELECT " & _
            "[PalletSetupID], " & _
            "[PalletSetupSpecies], " & _
            "[PalletSetupDestination], " & _
            "[PalletSetupBins] " & _
          "FROM [tblPalletSetup]"

      'Build WHERE clauses from parameters
      For Each spSQL In aspParams
        If spSQL.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQL.ParameterName)
        lstWheres.Add("[" & spSQL.ParameterName.Trim("@"c) & "] = " & spSQL.ParameterName)
      Next

      If lstWheres.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
      End If

      Using cnSQL As New SqlClient.SqlConnection(g_strConnectionString)
        cnSQL.Open()

        Using cmSQL As New SqlClient.SqlCommand(strSQL, cnSQL)
          cmSQL.Parameters.AddRange(aspParams)
          Using daSQL As New SqlClient.SqlDataAdapter(cmSQL)
            dsReturn = New clsDstblPalletSetup
            ' Uses the same table name as the other dataset methods, so callers find the rows
            ' under "tblPalletSetup" whichever overload filled it.
            daSQL.Fill(dsReturn, "tblPalletSetup")
          End Using
        End Using

        cnSQL.Close()
      End Using

    Catch eThread As Threading.ThreadAbortException
      Throw

    Catch e As Exception
      Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & e.Message, e)

    End Try

    Return dsReturn
  End Function

#End Region

End Class
