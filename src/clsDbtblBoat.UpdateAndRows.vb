Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblBoat

  ' -----------------------------------------------------------------------------------------
  ' UPDATE
  ' -----------------------------------------------------------------------------------------
  #Region "Update Methods"

    '''________________________________________________________________________
    ''' <summary>
    ''' Updates a record in the 'tblBoat' table, with error handling,
    ''' using the column names and values of the passed parameters.
    ''' </summary>
    ''' <remarks>
    ''' The WHERE clause will use the value passed for the primary key column,
    ''' and the columns named by the parameters will be updated with their values.
    ''' </remarks>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="intBoatID">Key for selection</param>
    ''' <param name="aspParams">Array of column names and values for update</param>
    '''________________________________________________________________________
    Friend Shared Sub Update( _
      ByVal intBoatID As Integer, _
      ByVal ParamArray aspParams() As SqlParameter)


      'Create list for columns
      Dim strColumns As New List(Of String)
      ' This overload opens and closes its own connection from g_strConnectionString, so it never
      ' takes part in a caller's transaction. The passed SqlParameter objects are added to this
      ' command's collection. A parameter can belong to only one collection at a time, so the same
      ' instances cannot be passed to another call. ThreadAbortException is rethrown unwrapped;
      ' every other failure arrives as ApplicationException with the original as InnerException.
      Dim strSql As String


      'Use the Try block to catch any errors
      Try


        'Loop through supplied parameters creating strings for SQL statement
        'using the parameter names.
        For Each prmCurrent As SqlParameter In aspParams
          If Not prmCurrent.ParameterName.StartsWith("@") Then
            ' Thrown inside the Try, so the general Catch wraps it again. The caller sees
            ' "clsDbtblBoat.Update: Error updating record..." followed by this text, with this
            ' exception as InnerException. The check runs before the connection is opened, so
            ' nothing reaches the database when a name is rejected.
            Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmCurrent.ParameterName)
          Else
            ' The column name is the parameter name without its leading '@'. For example
            ' "@BoatLicenseNo" becomes "[BoatLicenseNo] = @BoatLicenseNo", so every parameter name
            ' must match a tblBoat column exactly. "@BoatID" is added below for the key, so a
            ' supplied parameter should not use that name. With no parameters the SET list is
            ' empty and SQL Server rejects the statement, which comes back as
            ' ApplicationException.
            strColumns.Add("[" & prmCurrent.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & prmCurrent.ParameterName)
          End If
        Next


        'Create SQL Statement
        strSql = "UPDATE [tblBoat] " & _
                 "SET " & String.Join(", ", strColumns.ToArray) & " " & _
                 "WHERE [BoatID] = @BoatID"


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Define Parameter
            cmdADO.Parameters.Add("@BoatID", SqlDbType.Int).Value = intBoatID
            'then add "supplied" parameters
            cmdADO.Parameters.AddRange(aspParams)


            'Execute at database
            cmdADO.ExecuteNonQuery()


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.Update: " & _
          "Error updating record in table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


    End Sub


    '''________________________________________________________________________
    ''' <summary>
    ''' Updates a record in the 'tblBoat' table, with error handling,
    ''' using the passed field values.
    ''' The overloading allows for adding a user-defined connection.
    ''' </summary>
    ''' <remarks>
    ''' The WHERE clause will use the values passed for the primary key columns,
    ''' and all the other columns will be updated with the values passed.
    ''' </remarks>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="scConnection">Any valid sql connection</param>
    ''' <param name="intBoatID">Key for selection</param>
    ''' <param name="strBoatName">Field value</param>
    ''' <param name="strBoatLicenseNo">Field value</param>
    ''' <param name="blnBoatReal">Field value</param>
    '''________________________________________________________________________
    Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal intBoatID As Integer, _
      ByVal strBoatName As String, _
      ByVal strBoatLicenseNo As String, _
      ByVal blnBoatReal As System.Nullable(Of Boolean))


      'Use the Try block to catch any errors
      Try


        'Create SQL command to update record
        Dim strSql As String = _
          "UPDATE [tblBoat] " & _
          "SET [BoatName] = @BoatName, [BoatLicenseNo] = @BoatLicenseNo, [BoatReal] = @BoatReal " & _
          "WHERE [BoatID] = @BoatID"


        'Create Command
        Using cmdAdo As New SqlCommand(strSql, scConnection)


          'Define Parameters
          cmdAdo.Parameters.Add("@BoatID", SqlDbType.Int).Value = intBoatID
          ' All three value columns are always written, so this overload cannot leave one
          ' unchanged; the ParamArray overloads do partial updates. SqlClient treats a parameter
          ' whose Value is Nothing as not supplied, so Nothing is turned into DBNull.Value to
          ' store NULL. An empty string is stored as an empty string, not NULL. scConnection must
          ' be open and is left open.
          If strBoatName Is Nothing Then
            cmdAdo.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            cmdAdo.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = strBoatName
          End If
          ' Same rule as the name: Nothing stores NULL, an empty string stores an empty string.
          If strBoatLicenseNo Is Nothing Then
            cmdAdo.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            cmdAdo.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = strBoatLicenseNo
          End If
          ' A Nullable with no value stores NULL in BoatReal rather than False.
          If Not blnBoatReal.HasValue Then
            cmdAdo.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = DBNull.Value
          Else
            cmdAdo.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = blnBoatReal
          End If


          'Execute at database
          cmdAdo.ExecuteNonQuery()


        End Using  'cmdADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.Update: " & _
          "Error updating record in table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


    End Sub


    '''________________________________________________________________________
    ''' <summary>
    ''' Updates a record in the 'tblBoat' table, with error handling,
    ''' using the columns and values of the passed data row.
    ''' The overloading allows for adding a user-defined connection.
    ''' </summary>
    ''' <remarks>
    ''' The WHERE clause will use the values passed for the primary key columns,
    ''' and all the other columns will be updated with the values passed.
    ''' </remarks>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="scConnection">Any valid sql connection</param>
    ''' <param name="drRow">Data Row containing data for the update</param>
    '''________________________________________________________________________
    Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal drRow As clsDrtblBoat)


      'Use the Try block to catch any errors
      Try


        'Create SQL command to update record
        Dim strSql As String = _
          "UPDATE [tblBoat] " & _
          "SET [BoatName] = @BoatName, [BoatLicenseNo] = @BoatLicenseNo, [BoatReal] = @BoatReal " & _
          "WHERE [BoatID] = @BoatID"


        'Create Command
        Using cmdAdo As New SqlCommand(strSql, scConnection)


          'Define Parameters
          cmdAdo.Parameters.Add("@BoatID", SqlDbType.Int).Value = drRow("BoatID")
          ' Values go in as the row holds them, so a DBNull cell writes NULL. BoatID is also read
          ' from the row, so the record updated is the one whose key the row currently holds. If
          ' drRow is Nothing, the NullReferenceException is wrapped in ApplicationException like
          ' any other failure.
          cmdAdo.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = drRow("BoatName")
          cmdAdo.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
          cmdAdo.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = drRow("BoatReal")


          'Execute at database
          cmdAdo.ExecuteNonQuery()


        End Using  'cmdADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.Update: " & _
          "Error updating record in table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


    End Sub


    '''________________________________________________________________________
    ''' <summary>
    ''' Updates a record in the 'tblBoat' table, with error handling,
    ''' using the column names and values of the passed parameters.
    ''' The overloading allows for adding a user-defined connection.
    ''' </summary>
    ''' <remarks>
    ''' The WHERE clause will use the value passed for the primary key column,
    ''' and the columns named by the parameters will be updated
    ''' using the aspParams array parameter values.
    ''' </remarks>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="scConnection">Any valid sql connection</param>
    ''' <param name="intBoatID">Key for selection</param>
    ''' <param name="aspParams">Array of column names and values for update</param>
    '''________________________________________________________________________
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
      ByVal intBoatID As Integer, _
      ByVal ParamArray aspParams() As SqlParameter)


      'Create list for columns
      Dim strColumns As New List(Of String)
      ' scConnection must already be open; this overload neither opens nor closes it, so it stays
      ' open for the caller. If the connection has a pending local transaction, the command is not
      ' given it and execution fails, so use the overload that takes stTransaction. A BoatID that
      ' matches no row changes nothing and raises no error.
      Dim strSql As String


      'Use the Try block to catch any errors
      Try


        'Loop through supplied parameters creating strings for SQL statement
        'using the parameter names.
        For Each prmCurrent As SqlParameter In aspParams
          ' Checked before the command is created, so a rejected name leaves scConnection
          ' untouched.
          If Not prmCurrent.ParameterName.StartsWith("@") Then
            Throw New ApplicationException( _
              "Parameter name missing leading '@'. Parameter: " & _
              prmCurrent.ParameterName)
          Else
            strColumns.Add( _
              "[" & prmCurrent.ParameterName.TrimStart(New Char() {"@"c}) & "]" & _
              " = " & prmCurrent.ParameterName)
          End If
        Next


        'Create SQL Statement
        strSql = _
          "UPDATE [tblBoat] " & _
          "SET " & String.Join(", ", strColumns.ToArray) & " " & _
          "WHERE [BoatID] = @BoatID"


        'Create Command
        Using cmdADO As New SqlCommand(strSql, scConnection)


          'Define Parameter
          cmdADO.Parameters.Add("@BoatID", SqlDbType.Int).Value = intBoatID
          'then add "supplied" parameters
          cmdADO.Parameters.AddRange(aspParams)


          'Execute at database
          cmdADO.ExecuteNonQuery()


        End Using  'cmdADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.Update: " & _
          "Error updating record in table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


    End Sub


    '''________________________________________________________________________
    ''' <summary>
    ''' Updates a record in the 'tblBoat' table, with error handling,
    ''' using the passed field values.
    ''' The overloading allows for adding a user-defined connection
    ''' and an active transaction.
    ''' </summary>
    ''' <remarks>
    ''' The WHERE clause will use the values passed for the primary key columns,
    ''' and all the other columns will be updated with the values passed.
    ''' </remarks>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="scConnection">Any valid sql connection</param>
    ''' <param name="stTransaction">Active transaction for query</param>
    ''' <param name="intBoatID">Key for selection</param>
    ''' <param name="strBoatName">Field value</param>
    ''' <param name="strBoatLicenseNo">Field value</param>
    ''' <param name="blnBoatReal">Field value</param>
    '''________________________________________________________________________
    Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal intBoatID As Integer, _
      ByVal strBoatName As String, _
      ByVal strBoatLicenseNo As String, _
      ByVal blnBoatReal As System.Nullable(Of Boolean))


      'Use the Try block to catch any errors
      Try


        'Create SQL command to update record
        Dim strSql As String = _
          "UPDATE [tblBoat] " & _
          "SET [BoatName] = @BoatName, [BoatLicenseNo] = @BoatLicenseNo, [BoatReal] = @BoatReal " & _
          "WHERE [BoatID] = @BoatID"


        'Create Command
        Using cmdAdo As New SqlCommand(strSql, scConnection, stTransaction)


          'Define Parameters
          cmdAdo.Parameters.Add("@BoatID", SqlDbType.Int).Value = intBoatID
          ' Same rules as the connection-only overload: every column is written, and Nothing is
          ' turned into DBNull.Value so it is sent as NULL rather than treated as a missing
          ' parameter.
          If strBoatName Is Nothing Then
            cmdAdo.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            cmdAdo.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = strBoatName
          End If
          ' Nothing stores NULL; an empty string is kept as an empty string.
          If strBoatLicenseNo Is Nothing Then
            cmdAdo.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            cmdAdo.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = strBoatLicenseNo
          End If
          ' No value stores NULL; True and False store 1 and 0.
          If Not blnBoatReal.HasValue Then
            cmdAdo.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = DBNull.Value
          Else
            cmdAdo.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = blnBoatReal
          End If


          'Execute at database
          cmdAdo.ExecuteNonQuery()


        End Using  'cmdADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.Update: " & _
          "Error updating record in table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


    End Sub


    '''________________________________________________________________________
    ''' <summary>
    ''' Updates a record in the 'tblBoat' table, with error handling,
    ''' using the columns and values of the passed data row.
    ''' The overloading allows for adding a user-defined connection
    ''' and an active transaction.
    ''' </summary>
    ''' <remarks>
    ''' The WHERE clause will use the values passed for the primary key columns,
    ''' and all the other columns will be updated with the values passed.
    ''' </remarks>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="scConnection">Any valid sql connection</param>
    ''' <param name="stTransaction">Active transaction for query</param>
    ''' <param name="drRow">Data Row containing data for the update</param>
    '''________________________________________________________________________
    Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal drRow As clsDrtblBoat)


      'Use the Try block to catch any errors
      Try


        'Create SQL command to update record
        Dim strSql As String = _
          "UPDATE [tblBoat] " & _
          "SET [BoatName] = @BoatName, [BoatLicenseNo] = @BoatLicenseNo, [BoatReal] = @BoatReal " & _
          "WHERE [BoatID] = @BoatID"


        'Create Command
        Using cmdAdo As New SqlCommand(strSql, scConnection, stTransaction)


          'Define Parameters
          cmdAdo.Parameters.Add("@BoatID", SqlDbType.Int).Value = drRow("BoatID")
          ' As in the connection-only overload, the key and values come straight from the row's
          ' cells, and DBNull cells store NULL.
          cmdAdo.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = drRow("BoatName")
          cmdAdo.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
          cmdAdo.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = drRow("BoatReal")


          'Execute at database
          cmdAdo.ExecuteNonQuery()


        End Using  'cmdADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.Update: " & _
          "Error updating record in table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


    End Sub


    '''________________________________________________________________________
    ''' <summary>
    ''' Updates a record in the 'tblBoat' table, with error handling,
    ''' using the column names and values of the passed parameters.
    ''' The overloading allows for adding a user-defined connection
    ''' and an active transaction.
    ''' </summary>
    ''' <remarks>
    ''' The WHERE clause will use the value passed for the primary key column,
    ''' and the columns named by the parameters will be updated
    ''' using the aspParams array parameter values.
    ''' </remarks>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="scConnection">Any valid sql connection</param>
    ''' <param name="stTransaction">Active transaction for query</param>
    ''' <param name="intBoatID">Key for selection</param>
    ''' <param name="aspParams">Array of column names and values for update</param>
    '''________________________________________________________________________
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal intBoatID As Integer, _
      ByVal ParamArray aspParams() As SqlParameter)


      'Create list for columns
      Dim strColumns As New List(Of String)
      ' stTransaction must be a live transaction on scConnection. Commit and rollback stay with
      ' the caller; a failure here is wrapped and rethrown, but it does not roll anything back.
      Dim strSql As String


      'Use the Try block to catch any errors
      Try


        'Loop through supplied parameters creating strings for SQL statement
        'using the parameter names.
        For Each prmCurrent As SqlParameter In aspParams
          ' Checked before the command is created, so a rejected name adds nothing to the
          ' transaction.
          If Not prmCurrent.ParameterName.StartsWith("@") Then
            Throw New ApplicationException( _
              "Parameter name missing leading '@'. Parameter: " & _
              prmCurrent.ParameterName)
          Else
            strColumns.Add( _
              "[" & prmCurrent.ParameterName.TrimStart(New Char() {"@"c}) & "]" & _
              " = " & prmCurrent.ParameterName)
          End If
        Next


        'Create SQL Statement
        strSql = _
          "UPDATE [tblBoat] " & _
          "SET " & String.Join(", ", strColumns.ToArray) & " " & _
          "WHERE [BoatID] = @BoatID"


        'Create Command
        Using cmdADO As New SqlCommand(strSql, scConnection, stTransaction)


          'Define Parameter
          cmdADO.Parameters.Add("@BoatID", SqlDbType.Int).Value = intBoatID
          'then add "supplied" parameters
          cmdADO.Parameters.AddRange(aspParams)


          'Execute at database
          cmdADO.ExecuteNonQuery()


        End Using  'cmdADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.Update: " & _
          "Error updating record in table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


    End Sub

  #End Region


  ' -----------------------------------------------------------------------------------------
  ' SELECT
  ' -----------------------------------------------------------------------------------------
  #Region "Select Methods"

    '''________________________________________________________________________
    ''' <summary>
    ''' Returns the first record of the 'tblBoat' table, with error handling.
    ''' Returns Nothing if the table is empty.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    '''________________________________________________________________________
    Friend Shared Function GetDataRow() As clsDrtblBoat


      ' Stays Nothing when the table has no rows, so callers must check before use.
      Dim drReturn As clsDrtblBoat = Nothing


      'Use the Try block to catch any errors
      Try


        'Create SQL Statement
        Dim strSql As String = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat]"


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Fill table and take the first row
            Using daADO As New SqlDataAdapter(cmdADO)
              Using dtTable As New clsDttblBoat()
                daADO.Fill(dtTable)
                ' There is no WHERE or ORDER BY, so the whole table is read and SQL Server gives
                ' no defined order. Which row comes first can differ between calls.
                If dtTable.Rows.Count > 0 Then
                  ' The returned row stays attached to this table after the Using block ends.
                  drReturn = CType(dtTable.Rows(0), clsDrtblBoat)
                End If
              End Using  'dtTable
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataRow: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return drReturn


    End Function


    '''________________________________________________________________________
    ''' <summary>
    ''' Returns the first record of the 'tblBoat' table matching all the
    ''' passed parameters (column = value), with error handling.
    ''' Returns Nothing if no record matches.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="aspParams">Array of column names and values for selection</param>
    '''________________________________________________________________________
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoat


      ' Stays Nothing when no row matches all the conditions.
      Dim drReturn As clsDrtblBoat = Nothing


      'Use the Try block to catch any errors
      Try


        Dim strSql As String
        Dim prmCurrent As SqlParameter
        Dim strWhere As New List(Of String)


        'Create SQL Statement
        strSql = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat]"


        'Loop through supplied parameters creating the WHERE conditions
        'using the parameter names.
        For Each prmCurrent In aspParams
          If Not prmCurrent.ParameterName.StartsWith("@") Then
            Throw New ApplicationException( _
              "Parameter name missing leading '@'. Parameter: " & _
              prmCurrent.ParameterName)
          Else
            ' Each parameter becomes one equality test. For example "@BoatName" and "@BoatReal"
            ' give "[BoatName] = @BoatName" and "[BoatReal] = @BoatReal". A parameter whose Value
            ' is DBNull compares with = NULL, which matches no row under SQL Server's default null
            ' handling.
            strWhere.Add( _
              "[" & prmCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & _
              " = " & prmCurrent.ParameterName)
          End If
        Next


        ' With no parameters no WHERE is added, so the first row of the whole table is returned,
        ' in no defined order.
        If strWhere.Count > 0 Then
          ' Conditions are joined with AND, so a row must match every parameter.
          strSql = strSql & " WHERE " & Join(strWhere.ToArray, " AND ")
        End If


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Add "supplied" parameters
            cmdADO.Parameters.AddRange(aspParams)


            'Fill table and take the first row
            Using daADO As New SqlDataAdapter(cmdADO)
              Using dtTable As New clsDttblBoat()
                daADO.Fill(dtTable)
                If dtTable.Rows.Count > 0 Then
                  ' With several matches only one row is kept; there is no ORDER BY, so which one
                  ' is not defined.
                  drReturn = CType(dtTable.Rows(0), clsDrtblBoat)
                End If
              End Using  'dtTable
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataRow: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return drReturn


    End Function


    '''________________________________________________________________________
    ''' <summary>
    ''' Returns the first record of the 'tblBoat' table matching all the
    ''' passed parameters, with error handling. String values are compared
    ''' with LIKE, all other values with =.
    ''' Returns Nothing if no record matches.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="aspParams">Array of column names and values for selection</param>
    '''________________________________________________________________________
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoat


      Dim drReturn As clsDrtblBoat = Nothing


      'Use the Try block to catch any errors
      Try


        Dim strSql As String
        Dim prmCurrent As SqlParameter
        Dim strWhere As New List(Of String)


        'Create SQL Statement
        strSql = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat]"


        'Loop through supplied parameters creating the WHERE conditions
        'using the parameter names.
        For Each prmCurrent In aspParams
          If Not prmCurrent.ParameterName.StartsWith("@") Then
            Throw New ApplicationException( _
              "Parameter name missing leading '@'. Parameter: " & _
              prmCurrent.ParameterName)
          Else
            ' The choice depends on the runtime type of Value, not on SqlDbType, so a DBNull or
            ' non-string value always uses =.
            If TypeOf prmCurrent.Value Is String Then
              ' A string value uses LIKE, so %, _ and square brackets inside it act as pattern
              ' characters. For example "Sea%" matches any value starting with "Sea". A string
              ' without them behaves like an equality test.
              strWhere.Add( _
                "[" & prmCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & _
                " LIKE " & prmCurrent.ParameterName)
            Else
              strWhere.Add( _
                "[" & prmCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & _
                " = " & prmCurrent.ParameterName)
            End If
          End If
        Next


        ' With no parameters no WHERE is added and the first row of the whole table is returned.
        If strWhere.Count > 0 Then
          strSql = strSql & " WHERE " & Join(strWhere.ToArray, " AND ")
        End If


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Add "supplied" parameters
            cmdADO.Parameters.AddRange(aspParams)


            'Fill table and take the first row
            Using daADO As New SqlDataAdapter(cmdADO)
              Using dtTable As New clsDttblBoat()
                daADO.Fill(dtTable)
                If dtTable.Rows.Count > 0 Then
                  ' With several matches only one row is kept, and which one is not defined
                  ' without ORDER BY.
                  drReturn = CType(dtTable.Rows(0), clsDrtblBoat)
                End If
              End Using  'dtTable
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataRow: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return drReturn


    End Function


    '''________________________________________________________________________
    ''' <summary>
    ''' Returns the record of the 'tblBoat' table with the passed key,
    ''' with error handling. Returns Nothing if no record matches.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="intBoatID">Key for selection</param>
    '''________________________________________________________________________
    Friend Shared Function GetDataRow(ByVal intBoatID As Integer) As clsDrtblBoat


      ' Stays Nothing when no row has this BoatID.
      Dim drReturn As clsDrtblBoat = Nothing


      'Use the Try block to catch any errors
      Try


        'Create SQL Statement
        Dim strSql As String = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat] " & _
          "WHERE [BoatID] = @BoatID"


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Define Parameter
            cmdADO.Parameters.AddWithValue("@BoatID", intBoatID)


            'Fill table and take the first row
            Using daADO As New SqlDataAdapter(cmdADO)
              Using dtTable As New clsDttblBoat()
                daADO.Fill(dtTable)
                If dtTable.Rows.Count > 0 Then
                  drReturn = CType(dtTable.Rows(0), clsDrtblBoat)
                End If
              End Using  'dtTable
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataRow: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return drReturn


    End Function


    '''________________________________________________________________________
    ''' <summary>
    ''' Returns all the records of the 'tblBoat' table, with error handling.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    '''________________________________________________________________________
    Friend Shared Function GetDataTable() As clsDttblBoat


      ' Only assigned inside the Try. Every failure path in the Catch blocks throws, so the Return
      ' below always sees a value.
      Dim dtReturn As clsDttblBoat


      'Use the Try block to catch any errors
      Try


        'Create SQL Statement
        Dim strSql As String = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat]"


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Fill table
            Using daADO As New SqlDataAdapter(cmdADO)
              dtReturn = New clsDttblBoat()
              ' An empty table yields an empty clsDttblBoat, never Nothing, unlike the GetDataRow
              ' functions.
              daADO.Fill(dtReturn)
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataTable: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return dtReturn


    End Function


    '''________________________________________________________________________
    ''' <summary>
    ''' Returns all the records of the 'tblBoat' table in the passed order,
    ''' with error handling.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="strOrderBy">Columns for the ORDER BY clause</param>
    '''________________________________________________________________________
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblBoat


      ' Assigned only after the sort check passes. Every failure path throws, so the Return below
      ' always has a table.
      Dim dtReturn As clsDttblBoat


      'Use the Try block to catch any errors
      Try


        'Allow only column names, brackets, commas and sort directions
        If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
          ' Reached when strOrderBy is Nothing or fails the pattern. The pattern lets through only
          ' letters, digits, underscore, whitespace, square brackets, commas and dots, and needs
          ' at least one character. So "[BoatName] DESC, BoatID" passes, while an empty string or
          ' any text with a quote, semicolon, dash or parenthesis stops here before any SQL is
          ' built. It does not check that the names are real columns, so an unknown name fails at
          ' the database instead. This exception is caught by the general Catch below and wrapped
          ' again behind the method's own message prefix.
          Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If


        'Create SQL Statement
        Dim strSql As String = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat] " & _
          "ORDER BY " & strOrderBy


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Fill table
            Using daADO As New SqlDataAdapter(cmdADO)
              dtReturn = New clsDttblBoat()
              ' Rows come back in the order given by strOrderBy; an empty result gives an empty
              ' table, not Nothing.
              daADO.Fill(dtReturn)
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataTable: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return dtReturn


    End Function


    '''________________________________________________________________________
    ''' <summary>
    ''' Returns the records of the 'tblBoat' table matching all the
    ''' passed parameters (column = value), with error handling.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="aspParams">Array of column names and values for selection</param>
    '''________________________________________________________________________
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoat


      Dim dtReturn As clsDttblBoat


      'Use the Try block to catch any errors
      Try


        Dim strSql As String
        Dim prmCurrent As SqlParameter
        Dim strWhere As New List(Of String)


        'Create SQL Statement
        strSql = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat]"


        'Loop through supplied parameters creating the WHERE conditions
        'using the parameter names.
        For Each prmCurrent In aspParams
          If Not prmCurrent.ParameterName.StartsWith("@") Then
            Throw New ApplicationException( _
              "Parameter name missing leading '@'. Parameter: " & _
              prmCurrent.ParameterName)
          Else
            ' Same mapping as GetDataRow: the parameter name without '@' is the column, tested
            ' with =, and DBNull values match nothing.
            strWhere.Add( _
              "[" & prmCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & _
              " = " & prmCurrent.ParameterName)
          End If
        Next


        ' With no parameters no WHERE is added and every row is returned.
        If strWhere.Count > 0 Then
          strSql = strSql & " WHERE " & Join(strWhere.ToArray, " AND ")
        End If


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Add "supplied" parameters
            cmdADO.Parameters.AddRange(aspParams)


            'Fill table
            Using daADO As New SqlDataAdapter(cmdADO)
              dtReturn = New clsDttblBoat()
              ' No matching row gives an empty table, not Nothing.
              daADO.Fill(dtReturn)
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataTable: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return dtReturn


    End Function


    '''________________________________________________________________________
    ''' <summary>
    ''' Returns the records of the 'tblBoat' table matching all the
    ''' passed parameters (column = value) in the passed order,
    ''' with error handling.
    ''' </summary>
    ''' <exception cref="System.ApplicationException"></exception>
    ''' <param name="strOrderBy">Columns for the ORDER BY clause</param>
    ''' <param name="aspParams">Array of column names and values for selection</param>
    '''________________________________________________________________________
    Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoat


      Dim dtReturn As clsDttblBoat


      'Use the Try block to catch any errors
      Try


        Dim strSql As String
        Dim prmCurrent As SqlParameter
        Dim strWhere As New List(Of String)


        'Create SQL Statement
        strSql = _
          "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] " & _
          "FROM [tblBoat]"


        'Loop through supplied parameters creating the WHERE conditions
        'using the parameter names.
        For Each prmCurrent In aspParams
          If Not prmCurrent.ParameterName.StartsWith("@") Then
            Throw New ApplicationException( _
              "Parameter name missing leading '@'. Parameter: " & _
              prmCurrent.ParameterName)
          Else
            ' Conditions are built the same way as in GetDataTable and joined with AND.
            strWhere.Add( _
              "[" & prmCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & _
              " = " & prmCurrent.ParameterName)
          End If
        Next


        If strWhere.Count > 0 Then
          strSql = strSql & " WHERE " & Join(strWhere.ToArray, " AND ")
        End If


        'Allow only column names, brackets, commas and sort directions
        If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
          ' Same check as the unfiltered sort. It runs after the WHERE list is built, so a
          ' parameter name missing its '@' is reported before a bad sort expression. Both checks
          ' still come before the connection is opened.
          Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If


        ' ORDER BY has to come after WHERE, so it is appended last.
        strSql = strSql & " ORDER BY " & strOrderBy


        'Connect to the database
        Using cnADO As New SqlConnection(g_strConnectionString)


          'Open connection
          cnADO.Open()


          'Create Command
          Using cmdADO As New SqlCommand(strSql, cnADO)


            'Add "supplied" parameters
            cmdADO.Parameters.AddRange(aspParams)


            'Fill table
            Using daADO As New SqlDataAdapter(cmdADO)
              dtReturn = New clsDttblBoat()
              ' An empty result gives an empty table, not Nothing.
              daADO.Fill(dtReturn)
            End Using  'daADO


          End Using  'cmdADO


          'Close connection
          cnADO.Close()


        End Using  'cnADO


        'Trap any errors
      Catch excError As ThreadAbortException

        'Thread abort exceptions are passed on unchanged.
        Throw


      Catch excError As Exception

        'Some unanticipated error occured, throw an error
        Throw New ApplicationException( _
          "clsDbtblBoat.GetDataTable: " & _
          "Error retrieving data from table ""tblBoat"": " & _
          excError.Message, excError)

      End Try


      Return dtReturn


    End Function

  #End Region

End Class
