' Reads rows of tblBin into typed row, table and data set classes, with one shared method for each
' mix of result shape, filter and sort order. Every method builds the same 24-column SELECT, may
' add a WHERE clause and an ORDER BY clause, opens a new connection from g_strConnectionString,
' and lets a SqlDataAdapter fill a new typed container. Filters come either from one BinID or from
' caller SqlParameters whose names also serve as column names; the Like methods compare string
' values with LIKE. No state is kept between calls, and any failure except a thread abort is
' rethrown inside an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBin

  Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As clsDbtblBin.clsDrtblBin
    Dim sSQL As String
    ' Stays Nothing unless the query returns at least one row, so callers can test for Nothing to
    ' detect no match.
    Dim drtblBin As clsDbtblBin.clsDrtblBin = Nothing

    Try
      Dim aspCriteria As New List(Of String) 'List of search criteria (parameterized)

      ' The column list is the same in every query in this file, so all methods return the same
      ' shape of result. A change here has to be repeated in each copy.
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                         "FROM [tblBin]"

      'Convert the optional parameters array into a list of search criteria.
      For Each sqlParam As SqlParameter In aspParams
        ' The column name is cut from the parameter name, so a name without '@' would put text
        ' into the SQL that names no parameter. It is rejected before any connection is opened.
        ' This throw is inside the Try, so the general handler below wraps it again with the table
        ' context.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
        ElseIf TypeOf sqlParam.Value Is String Then
          'Strings use a "LIKE" search and not an "=" match
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
        Else
          'Numbers or dates use an "=" match
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If
      Next

      ' VB's Join puts " AND " between criteria. For example, @BinSheetID = 7 and @BinNote = "x%"
      ' give " WHERE [BinSheetID] = @BinSheetID AND [BinNote] LIKE @BinNote". With no parameters
      ' the list is empty and the statement stays unfiltered.
      If aspCriteria.Count > 0 Then sSQL &= " WHERE " & Join(aspCriteria.ToArray, " AND ")

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' The same parameter objects whose names built the WHERE text are attached here, so the
          ' placeholders in the SQL and the names in the collection always match.
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            Using dttblBin As New clsDttblBin
              ' The typed table receives the rows. Its Using block disposes it after the first row
              ' has been taken out.
              sqlDataAdapter.Fill(dttblBin)

              ' Only the first row is kept and any further matches are dropped. The query has no
              ' ORDER BY, so the server decides which matching row comes first.
              If dttblBin.Rows.Count > 0 Then
                drtblBin = dttblBin.Rows(0)
              End If

            End Using
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      ' Rethrowing a thread abort unchanged stops the general handler below from wrapping it in an
      ' ApplicationException.
      Throw                'Ignore

    Catch ex As Exception
      ' The new exception names the table, adds the original message and keeps the original
      ' exception as InnerException, so callers still see the database error.
      Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    ' Reaching this line means the query succeeded. Nothing means no row matched, because every
    ' error leaves through the Catch blocks instead.
    Return drtblBin

  End Function




  ''' <summary>
  ''' Looks up one bin by BinID and returns its row, or Nothing when no row has that ID. If several
  ''' rows share the ID, only the first one the server returns is kept.
  ''' </summary>
  Friend Shared Function GetDataRow(intBinID As Integer) As clsDbtblBin.clsDrtblBin
    Dim sSQL As String
    Dim drtblBin As clsDbtblBin.clsDrtblBin = Nothing

    Try
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin] " & _
                    "WHERE [BinID] = @BinID"

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' AddWithValue infers an integer SQL type from the Integer argument, so BinID is
          ' compared as a number and the value never becomes part of the SQL text.
          sqlCommand.Parameters.AddWithValue("@BinID", intBinID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            Using dttblBin As New clsDttblBin
              sqlDataAdapter.Fill(dttblBin)

              ' An empty result leaves drtblBin as Nothing instead of raising an error, so a
              ' missing ID is a normal outcome for callers.
              If dttblBin.Rows.Count > 0 Then
                drtblBin = dttblBin.Rows(0)
              End If

            End Using
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      ' Lets a thread abort pass through as-is instead of being turned into an
      ' ApplicationException below.
      Throw                'Ignore

    Catch ex As Exception
      ' Every other failure, such as an unreachable server or a bad connection string, is wrapped
      ' with the table name, and the original is kept as InnerException.
      Throw New ApplicationException("clsDbtblBin.GetDataRow: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    ' Returns either the found row or Nothing.
    Return drtblBin

  End Function

  ''' <summary>
  ''' Reads every row of tblBin into a new typed table, with no filter and no ordering. When tblBin
  ''' is empty, an empty table is returned, not Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable() As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin]"

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            ' The table is created inside the Using blocks but is not disposed by them, because it
            ' is the value handed back to the caller.
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      ' The wrapped message names the table and keeps the original exception as InnerException.
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    ' Always a table after success. Its row order is whatever the server returned, since no ORDER
    ' BY is sent.
    Return dttblBin

  End Function

  ''' <summary>
  ''' Reads all rows sorted by strOrderBy, which is placed after ORDER BY as SQL text, for example
  ''' "BinDate DESC, BinTime DESC". An empty value leaves nothing after ORDER BY, the server rejects
  ''' the statement, and the error comes back as the wrapped ApplicationException.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String) As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin] " & _
                    "ORDER BY " & strOrderBy

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            ' A new typed table is created on each call, so results from earlier calls are never
            ' mixed in.
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      ' Failures, including a rejected ORDER BY text, arrive here and are rethrown with the table
      ' name added.
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dttblBin

  End Function

  ''' <summary>
  ''' Returns all rows whose columns equal every given parameter value, with the tests joined by
  ''' AND. Unlike the Like methods, string values are also matched with =. A call with no arguments
  ''' binds to the parameterless overload above, and a single Integer binds to the BinID overload.
  ''' </summary>
  Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      Dim aspCriteria As New List(Of String) 'List of search criteria (parameterized)

      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin]"

      'Convert the optional parameters array into a list of search criteria.
      For Each sqlParam As SqlParameter In aspParams
        ' Names are checked first because each column name in the WHERE clause is taken from the
        ' parameter name itself.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
        Else
          ' For example, @BinBoatID with value 3 becomes "[BinBoatID] = @BinBoatID". Trim removes
          ' '@' from both ends of the name, leaving the bare column name in brackets.
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If
      Next

      ' With no criteria, no WHERE is added and the whole table is returned.
      If aspCriteria.Count > 0 Then sSQL &= " WHERE " & Join(aspCriteria.ToArray, " AND ")

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' The caller's parameters provide the values for the placeholders written into the WHERE
          ' text above.
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            ' The filled table is returned even when it is empty, so callers test Rows.Count
            ' instead of Nothing.
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      ' Errors from a parameter name that matches no column come from the server and are wrapped
      ' here.
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dttblBin

  End Function

  ''' <summary>
  ''' Combines the equality filter of the parameter overload with an ORDER BY clause. strOrderBy
  ''' comes first because a ParamArray has to be the last parameter.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      Dim aspCriteria As New List(Of String) 'List of search criteria (parameterized)

      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin]"

      'Convert the optional parameters array into a list of search criteria.
      For Each sqlParam As SqlParameter In aspParams
        ' Parameter names without '@' are rejected before any SQL is sent.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
        Else
          ' Each criterion uses =, whatever the value type.
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If
      Next

      ' The criteria must be joined before the ORDER BY is added, because SQL requires WHERE to
      ' come before ORDER BY.
      If aspCriteria.Count > 0 Then sSQL &= " WHERE " & Join(aspCriteria.ToArray, " AND ")
      ' For example, @BinSheetID = 7 with "BinTime" gives "... FROM [tblBin] WHERE [BinSheetID] =
      ' @BinSheetID ORDER BY BinTime". With no parameters, only the ORDER BY clause follows FROM.
      sSQL &= " ORDER BY " & strOrderBy

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' Parameters are attached after the text is complete so the placeholders match the names
          ' in the collection.
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      ' The wrapped exception keeps the original error as InnerException.
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dttblBin

  End Function

  ''' <summary>
  ''' Works like GetDataRowLike but returns every matching row in a typed table instead of only the
  ''' first row. An empty table means nothing matched.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      Dim aspCriteria As New List(Of String) 'List of search criteria (parameterized)

      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin]"

      'Convert the optional parameters array into a list of search criteria.
      For Each sqlParam As SqlParameter In aspParams
        ' After the name check, the branch depends on the runtime type of Value. A String uses
        ' LIKE. An Integer, a Date, DBNull.Value or Nothing all go to the = branch.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
        ElseIf TypeOf sqlParam.Value Is String Then
          'Strings use a "LIKE" search and not an "=" match
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
        Else
          'Numbers or dates use an "=" match
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If
      Next

      ' No wildcards are added here. A value without % or _ makes LIKE compare the whole text, so
      ' callers put any wildcards into the value themselves.
      If aspCriteria.Count > 0 Then sSQL &= " WHERE " & Join(aspCriteria.ToArray, " AND ")

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' The same parameter objects supply the values for both the LIKE and the = placeholders.
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      ' Any failure, including a rejected pattern or type mismatch from the server, is rethrown
      ' here with the table name added.
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    ' The returned table holds all matches in server order, because this overload sends no ORDER
    ' BY.
    Return dttblBin

  End Function

  ''' <summary>
  ''' The LIKE-or-equals filter of GetDataTableLike plus an ORDER BY clause. strOrderBy comes first
  ''' because the ParamArray must be the last parameter.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      Dim aspCriteria As New List(Of String) 'List of search criteria (parameterized)

      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin]"

      'Convert the optional parameters array into a list of search criteria.
      For Each sqlParam As SqlParameter In aspParams
        ' The name check and the choice between LIKE and = follow GetDataTableLike exactly.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
        ElseIf TypeOf sqlParam.Value Is String Then
          'Strings use a "LIKE" search and not an "=" match
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
        Else
          'Numbers or dates use an "=" match
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If
      Next

      ' For example, @BinNote = "%ice%" gives " WHERE [BinNote] LIKE @BinNote".
      If aspCriteria.Count > 0 Then sSQL &= " WHERE " & Join(aspCriteria.ToArray, " AND ")
      ' The sort is added after the WHERE clause. With "BinDate DESC" the statement ends "... LIKE
      ' @BinNote ORDER BY BinDate DESC".
      sSQL &= " ORDER BY " & strOrderBy

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' Attaching the parameters after the text is built keeps the placeholders and the
          ' collection in step.
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dttblBin

  End Function

  ''' <summary>
  ''' Returns the rows with the given BinID as a table instead of a single row. The table is empty,
  ''' not Nothing, when no row has that ID, so callers check Rows.Count.
  ''' </summary>
  Friend Shared Function GetDataTable(intBinID As Integer) As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin] " & _
                    "WHERE [BinID] = @BinID"

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' The Integer argument gives an integer parameter, so BinID is compared as a number.
          sqlCommand.Parameters.AddWithValue("@BinID", intBinID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      ' The database error is kept as InnerException under a message that names the table.
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dttblBin

  End Function

  ''' <summary>
  ''' A call whose second argument is an Integer binds here. A call with a SqlParameter as the
  ''' second argument binds to the ParamArray overload.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, intBinID As Integer) As clsDbtblBin.clsDttblBin
    Dim sSQL As String
    Dim dttblBin As clsDbtblBin.clsDttblBin

    Try
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin] " & _
                    "WHERE [BinID] = @BinID " & _
                    "ORDER BY " & strOrderBy

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' The placeholder @BinID in the WHERE text is filled from intBinID here.
          sqlCommand.Parameters.AddWithValue("@BinID", intBinID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dttblBin = New clsDttblBin
            sqlDataAdapter.Fill(dttblBin)
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      Throw New ApplicationException("clsDbtblBin.GetDataTable: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dttblBin

  End Function


  ''' <summary>
  ''' Fills a new typed data set with every tblBin row, loading them into its table named tblBin.
  ''' </summary>
  Friend Shared Function GetDataSet() As clsDstblBin
    Dim sSQL As String
    Dim dstblBin As clsDstblBin

    Try
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin]"

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dstblBin = New clsDstblBin
            ' Fill with a table name loads rows into the data set's table of that name, and
            ' creates that table if the data set has none. The name must match the typed table for
            ' the rows to land in it.
            sqlDataAdapter.Fill(dstblBin, "tblBin")
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      ' The wrapped message names the table and keeps the original exception as InnerException.
      Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dstblBin

  End Function

  ''' <summary>
  ''' Fills a new typed data set with all rows sorted by strOrderBy. The text after ORDER BY follows
  ''' the same rules as in GetDataTableSort.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String) As clsDstblBin
    Dim sSQL As String
    Dim dstblBin As clsDstblBin

    Try
      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin] " & _
                    "ORDER BY " & strOrderBy

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dstblBin = New clsDstblBin
            ' The rows go into the data set's tblBin table in the order the server returned them.
            sqlDataAdapter.Fill(dstblBin, "tblBin")
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    Return dstblBin

  End Function

  ''' <summary>
  ''' Fills a new typed data set with the rows whose columns equal every given parameter value. A
  ''' call with no arguments binds to the parameterless GetDataSet instead of this overload.
  ''' </summary>
  Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As clsDstblBin
    Dim sSQL As String
    Dim dstblBin As clsDstblBin

    Try
      Dim aspCriteria As New List(Of String) 'List of search criteria (parameterized)

      sSQL = "SELECT " & _
                         "[BinID], " & _
                         "[BinSheetID], " & _
                         "[BinDate], " & _
                         "[BinTime], " & _
                         "[BinDestinationID], " & _
                         "[BinBoatID], " & _
                         "[BinFishSpeciesID], " & _
                         "[BinProductID], " & _
                         "[BinTotalWeight], " & _
                         "[BinTotalCount], " & _
                         "[BinTemperature], " & _
                         "[BinAccurateWeight], " & _
                         "[BinMix], " & _
                         "[BinSplit], " & _
                         "[BoxSerialNo], " & _
                         "[BinMark], " & _
                         "[BinGradeMaxWeight], " & _
                         "[BinGradeMinWeight], " & _
                         "[BinGraderBay], " & _
                         "[BinPalletID], " & _
                         "[BinPalletIDPart], " & _
                         "[BinNote], " & _
                         "[BinNewWeight], " & _
                         "[SSMA_TimeStamp] " & _
                    "FROM [tblBin]"

      'Convert the optional parameters array into a list of search criteria.
      For Each sqlParam As SqlParameter In aspParams
        ' Each name must start with '@', because the name minus '@' becomes the column in the
        ' WHERE text.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
        Else
          ' All values, strings included, are compared with =.
          aspCriteria.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If
      Next

      ' With no criteria, no WHERE is added and every row is loaded.
      If aspCriteria.Count > 0 Then sSQL &= " WHERE " & Join(aspCriteria.ToArray, " AND ")

      'Query the table
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(sSQL, sqlConnection)
          ' The caller's parameters supply the values for the placeholders named in the WHERE
          ' text.
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            dstblBin = New clsDstblBin
            ' Results are loaded into the data set's tblBin table, as in the unfiltered overload.
            sqlDataAdapter.Fill(dstblBin, "tblBin")
          End Using
        End Using
        sqlConnection.Close()
      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      Throw                'Ignore

    Catch ex As Exception
      Throw New ApplicationException("clsDbtblBin.GetDataSet: Error retrieving data from table ""tblBin"": " & ex.Message, ex)

    End Try

    ' Returns the filled data set. Its tblBin table is empty when no row matched.
    Return dstblBin

  End Function

End Class
