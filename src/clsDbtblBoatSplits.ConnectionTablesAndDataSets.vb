Partial Friend NotInheritable Class clsDbtblBoatSplits
#Region "Fill A Typed Data Table"

  ''' <summary>
  ''' Fill an instance of clsDttblBoatSplits with sorting.
  ''' </summary>
  ''' <param name="strOrderBy">Sets the order of the records returned in OrderBy.</param>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are concatonated with "AND".</param>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(
   ByVal strOrderBy As String,
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits

    ' Builds "SELECT ... FROM [tblBoatSplits] WHERE [a] = @a AND [b] = @b ORDER BY strOrderBy".
    ' Each parameter name, minus its '@', is used as the column name, so "@fldBoatID" filters
    ' [fldBoatID]. A name that is not a column makes the query fail. With no parameters there is
    ' no WHERE clause and every row comes back. The missing-'@' check throws inside this Try, so
    ' the caller gets an ApplicationException wrapping that ApplicationException, like any other
    ' failure here.
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Add a sql filter -  Example: [ID] = @ID
        aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If
      ' strOrderBy goes into the SQL text as it stands, with no parameter, so it must be a
      ' complete ORDER BY list such as "[fldGraderBin], [fldWeight] DESC". An empty string leaves
      ' a bare ORDER BY, which the server rejects. Build it only from known column names. It must
      ' be appended after the WHERE clause, because SQL requires WHERE to come before ORDER BY.
      strSQL &= " ORDER BY " & strOrderBy

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' The caller's own SqlParameter objects are added to this command's collection. ADO.NET
        ' lets a parameter belong to only one collection at a time, so create fresh parameters for
        ' each call rather than passing ones already attached to another command. Passing the same
        ' name twice declares that variable twice, which the server refuses, so one column cannot
        ' be given two values.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataTableSort = New clsDbtblBoatSplits.clsDttblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function

  ''' <summary>
  ''' Fill an instance of clsDttblBoatSplits with similar records.
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are concatonated with "AND".</param>
  ''' <remarks>String filter fields use a SQL LIKE condition.</remarks>
  Friend Shared Function GetDataTableLike(
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits

    ' Same as the exact-match filter, except that a parameter whose Value is a String becomes
    ' [col] LIKE @col. The choice follows the runtime type of Value, not DbType, so a String value
    ' sent as SqlDbType.Int still gets LIKE. Wildcards come only from the value: "AB%" matches
    ' values starting with AB, and "AB" with no % works much like equality. '_' and '[' in the
    ' value also act as pattern characters. A DBNull value takes the = branch, and [col] = NULL
    ' matches no row.
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Check for a String parameter
        If TypeOf aspParam.Value Is String Then
          ' String param - add a like sql filter -  Example: [ID] LIKE @ID
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
        Else
          ' Non-String param - default to the normal equals sql filter
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
        End If
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' As in GetDataTableSort, each parameter object joins this command, so pass new objects on
        ' every call.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataTableLike = New clsDbtblBoatSplits.clsDttblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataTableLike)
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function

  ''' <summary>
  ''' Fill an instance of clsDttblBoatSplits with similar records and sorting.
  ''' </summary>
  ''' <param name="strOrderBy">Sets the order of the records returned in OrderBy.</param>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are concatonated with "AND".</param>
  ''' <remarks>String filter fields use a SQL LIKE condition.</remarks>
  Friend Shared Function GetDataTableLikeSort(
   ByVal strOrderBy As String,
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits

    ' Combines the LIKE filter of GetDataTableLike with the ORDER BY of GetDataTableSort. String
    ' values are matched as patterns and every other value by equality. All conditions are joined
    ' with AND, so adding a parameter can only narrow the result.
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Check for a String parameter
        If TypeOf aspParam.Value Is String Then
          ' String param - add a like sql filter -  Example: [ID] LIKE @ID
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
        Else
          ' Non-String param - default to the normal equals sql filter
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
        End If
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If
      ' strOrderBy is inserted verbatim after the WHERE clause. It must hold valid column names,
      ' and it must not be empty.
      strSQL &= " ORDER BY " & strOrderBy

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' The parameter names here must match the names used in the WHERE text built above.
        ' Otherwise the server reports an undeclared variable.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataTableLikeSort = New clsDbtblBoatSplits.clsDttblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataTableLikeSort)
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function

  ''' <summary>
  ''' Fill an instance of clsDttblBoatSplits with a single record.
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="guidfldBoatSplitID">(guidfldBoatSplitID)</param>
  ''' <remarks>This method uses field values in the primary key, to filter the records returned</remarks>
  Friend Shared Function GetDataTable(
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal guidfldBoatSplitID As Guid) As clsDbtblBoatSplits.clsDttblBoatSplits

    ' Looks up rows by [fldBoatSplitID]. When nothing matches, the returned typed table still
    ' exists and holds zero rows; Nothing is never returned, because any failure throws instead.
    Try
      ' Create an SQL statement
      Dim strSQL As String

      ' Specify a normal SQL QUERY
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]" &
               " WHERE [fldBoatSplitID] = @fldBoatSplitID"

      ' Create the command object and parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' AddWithValue infers the type from the Guid, so the value is sent as a uniqueidentifier
        ' and compared without any string conversion.
        adCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataTable = New clsDbtblBoatSplits.clsDttblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function

  ''' <summary>
  ''' Fill an instance of clsDttblBoatSplits with a single record and sorting.
  ''' </summary>
  ''' <param name="strOrderBy">Sets the order of the records returned in OrderBy.</param>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="guidfldBoatSplitID">(guidfldBoatSplitID)</param>
  ''' <remarks>This method uses field values in the primary key, to filter the records returned</remarks>
  Friend Shared Function GetDataTableSort(
   ByVal strOrderBy As String,
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal guidfldBoatSplitID As Guid) As clsDbtblBoatSplits.clsDttblBoatSplits

    ' Same lookup as GetDataTable by ID, with ORDER BY added. The sort only changes the result
    ' when more than one row shares the ID.
    Try
      ' Create an SQL statement
      Dim strSQL As String

      ' Specify a normal SQL QUERY
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]" &
               " WHERE [fldBoatSplitID] = @fldBoatSplitID" &
               " ORDER BY " & strOrderBy

      ' Create the command object and parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' The Guid parameter name must stay "@fldBoatSplitID" to match the WHERE text above.
        adCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataTableSort = New clsDbtblBoatSplits.clsDttblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
#End Region

#Region "GetDataSet()"
  ''' <summary>
  ''' Get a dataset containing all the records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>  
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(
   ByVal scConnection As SqlClient.SqlConnection) As clsDstblBoatSplits


    ' Returns every row in the table, unfiltered, so the size of the result grows with the table.
    ' Without ORDER BY, SQL Server guarantees no row order. SqlDataAdapter.Fill also opens a
    ' closed connection and closes it again afterwards, so a connection left closed still works.
    Try
      ' Create an SQL statement
      Dim strSQL As String

      ' Specify a normal SQL QUERY
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Create the command object and parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Create a data adaper
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Create a new strongly typed dataset
          GetDataSet = New clsDstblBoatSplits
          ' Fill the dataset
          sdaAdapter.Fill(GetDataSet, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
  ''' <summary>
  ''' Get a dataset containing all the records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="strOrderBy">Sets the order of the records returned in OrderBy.</param>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <remarks></remarks>  
  Friend Shared Function GetDataSetSort(
   ByVal strOrderBy As String,
   ByVal scConnection As SqlClient.SqlConnection) As clsDstblBoatSplits


    ' Unfiltered like GetDataSet, but with strOrderBy appended verbatim. An empty or invalid value
    ' makes the server reject the whole query, and that error comes back wrapped in an
    ' ApplicationException.
    Try
      ' Create an SQL statement
      Dim strSQL As String

      ' Specify a normal SQL QUERY
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]" &
               " ORDER BY " & strOrderBy

      ' Create the command object and parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Create a data adaper
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Create a new strongly typed dataset
          GetDataSetSort = New clsDstblBoatSplits
          ' Fill the dataset
          sdaAdapter.Fill(GetDataSetSort, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function

  ''' <summary>
  ''' Get a dataset containing selected records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are concatonated with "AND".</param>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits


    ' Exact-match filter that returns a dataset. Fill targets the table named "tblBoatSplits". If
    ' the typed dataset's table had a different name, Fill would add a separate untyped table, and
    ' the typed one would stay empty.
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Add a sql filter -  Example: [ID] = @ID
        aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' The same parameter objects also supply the WHERE text above, so their names must begin
        ' with '@' and must not change between building the SQL and running it.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataSet = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataSet, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
  ''' <summary>
  ''' Get a dataset containing selected records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="strOrderBy">Sets the order of the records returned in OrderBy.</param>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are concatonated with "AND".</param>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(
   ByVal strOrderBy As String,
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits


    ' Exact-match filter with sorting, returned as a dataset. When no parameters are passed, only
    ' the sort applies and every row is returned.
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Add a sql filter -  Example: [ID] = @ID
        aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If
      ' strOrderBy goes in unchanged after any WHERE clause. It must be a valid, non-empty ORDER
      ' BY list.
      strSQL &= " ORDER BY " & strOrderBy

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Each SqlParameter can belong to only one command's collection, so do not reuse
        ' parameters already attached elsewhere.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataSetSort = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataSetSort, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function

  ''' <summary>
  ''' Get a dataset containing similar records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are concatonated with "AND".</param>
  ''' <remarks>This method is similar to GetDataSet, except that it uses a SQL LIKE condition for all 
  ''' string filter fields. Therefore, searches containing % wildcards work correctly, as long as the developer
  ''' passes them with the filter values.</remarks>
  Friend Shared Function GetDataSetLike(
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits


    ' LIKE filter returned as a dataset. The WHERE text is decided per parameter from the runtime
    ' type of Value. For example, "@fldBoatID" holding a Guid gives "[fldBoatID] = @fldBoatID",
    ' while a String value gives "[col] LIKE @col".
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Check for a String parameter
        If TypeOf aspParam.Value Is String Then
          ' String param - add a like sql filter -  Example: [ID] LIKE @ID
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
        Else
          ' Non-String param - default to the normal equals sql filter
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
        End If
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' The parameter names must match the WHERE text built above. The server resolves each
        ' @name against these objects.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataSetLike = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataSetLike, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
  ''' <summary>
  ''' Get a dataset containing similar records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="strOrderBy">Sets the order of the records returned in OrderBy.</param>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are concatonated with "AND".</param>
  ''' <remarks>This method is similar to GetDataSet, except that it uses a SQL LIKE condition for all 
  ''' string filter fields. Therefore, searches containing % wildcards work correctly, as long as the developer
  ''' passes them with the filter values.</remarks>
  Friend Shared Function GetDataSetLikeSort(
   ByVal strOrderBy As String,
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits


    ' LIKE filter plus sorting, returned as a dataset. Strings are matched as patterns, and other
    ' values by equality.
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Check for a String parameter
        If TypeOf aspParam.Value Is String Then
          ' String param - add a like sql filter -  Example: [ID] LIKE @ID
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
        Else
          ' Non-String param - default to the normal equals sql filter
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
        End If
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If
      ' Appended after the WHERE clause, as SQL requires. strOrderBy is not parameterised, so it
      ' must be plain, valid column names.
      strSQL &= " ORDER BY " & strOrderBy

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Pass fresh SqlParameter objects on each call, because a parameter already held by
        ' another command's collection cannot be added here.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataSetLikeSort = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataSetLikeSort, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function

#End Region

#Region "GetDataSet For Specific Record(s)"

  ''' <summary>
  ''' Get a dataset containing a single records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="guidfldBoatSplitID">(guidfldBoatSplitID)</param>
  ''' <remarks>This method uses field values in the primary key, to filter the records returned</remarks>
  Friend Shared Function GetDataSet(
                            ByVal scConnection As SqlClient.SqlConnection,
                            ByVal guidfldBoatSplitID As Guid) As clsDstblBoatSplits


    ' Fetches by [fldBoatSplitID] into the dataset table "tblBoatSplits". An unmatched ID gives a
    ' dataset whose table has zero rows.
    Try
      ' Create an SQL statement
      Dim strSQL As String

      ' Specify a normal SQL QUERY
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]" &
               " WHERE [fldBoatSplitID] = @fldBoatSplitID"

      ' Create the command object and parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' A Guid value is sent as a uniqueidentifier. The name must match "@fldBoatSplitID" in the
        ' WHERE text.
        adCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataSet = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataSet, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
  ''' <summary>
  ''' Get a dataset containing a single records in table tblBoatSplits.
  ''' </summary>
  ''' <param name="strOrderBy">Sets the order of the records returned in OrderBy.</param>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="guidfldBoatSplitID">(guidfldBoatSplitID)</param>
  ''' <remarks>This method uses field values in the primary key, to filter the records returned</remarks>
  Friend Shared Function GetDataSetSort(
   ByVal strOrderBy As String,
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal guidfldBoatSplitID As Guid) As clsDstblBoatSplits


    ' Same as GetDataSet by ID, with ORDER BY appended. The sort only matters if more than one row
    ' carries the ID.
    Try
      ' Create an SQL statement
      Dim strSQL As String

      ' Specify a normal SQL QUERY
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]" &
               " WHERE [fldBoatSplitID] = @fldBoatSplitID" &
               " ORDER BY " & strOrderBy

      ' Create the command object and parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' This name must stay identical to the one in the WHERE text above.
        adCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetDataSetSort = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetDataSetSort, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
#End Region

#Region "GetRecord()"
  ''' <summary>
  ''' Get a record from table tblBoatSplits based on the primary key field(s). Other fields are outputted to dataset parameters. 
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="guidfldBoatSplitID">(guidfldBoatSplitID)</param>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal guidfldBoatSplitID As Guid) As clsDstblBoatSplits


    ' Runs the same query as GetDataSet by ID. When nothing matches, a dataset is still returned,
    ' and its table holds zero rows. Callers must therefore check the row count rather than
    ' testing for Nothing.
    Try
      ' Create an SQL statement
      Dim strSQL As String

      ' Specify a normal SQL QUERY
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]" &
               " WHERE [fldBoatSplitID] = @fldBoatSplitID"

      ' Create the command object and parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' The Guid is sent as a uniqueidentifier under the name used in the WHERE text.
        adCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetRecord = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetRecord, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
#End Region

#Region "GetRecord WithFilter()"
  ''' <summary>
  ''' Get a record from table tblBoatSplits based on parameters. If no record is matched, no dataset is returned.  
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are Concatenated with "AND".</param>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits


    ' Despite the name, this returns every row that matches all of the given equality conditions,
    ' not just one. With no parameters it returns the whole table. When nothing matches, the
    ' dataset is still returned, with zero rows in "tblBoatSplits".
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Add a sql filter -  Example: [ID] = @ID
        aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Each parameter object joins this command's collection, so build new ones for every call.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetRecord = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetRecord, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
  ''' <summary>
  ''' Get a record from table tblBoatSplits based on parameters. If no record is matched, no dataset is returned.  
  ''' </summary>
  ''' <param name="scConnection">An open instance of SqlConnection.</param>
  ''' <param name="aspParams">Pairs of SQL parameter names (e.g. "@fldID") and values to filter by. All are Concatenated with "AND".</param>
  ''' <remarks></remarks>
  Friend Shared Function GetRecordLike(
   ByVal scConnection As SqlClient.SqlConnection,
   ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits


    ' Like GetRecord with a filter, but String values are matched with LIKE, so one call can
    ' return many rows. When nothing matches, the result is a dataset with an empty table, not
    ' Nothing.
    Try
      ' Will contain the SELECT SQL statement
      Dim strSQL As String
      ' Will hold an array of filter parameters
      Dim aspParam As SqlClient.SqlParameter
      ' Will hold an array of filter parameters
      Dim aliParams As New List(Of String)

      ' Customise the returned columns
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount]" &
               " FROM [tblBoatSplits]"

      ' Iterate through parameters
      For Each aspParam In aspParams
        ' Check for a parameter prefixed with "@"
        If Not aspParam.ParameterName.StartsWith("@") Then
          ' Invalid parameter found
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        End If
        ' Check for a String parameter
        If TypeOf aspParam.Value Is String Then
          ' String param - add a like sql filter -  Example: [ID] LIKE @ID
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & aspParam.ParameterName)
        Else
          ' Non-String param - default to the normal equals sql filter
          aliParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"}) & "] = " & aspParam.ParameterName)
        End If
      Next
      ' Check for a parameter array
      If aliParams.Count > 0 Then
        ' Add the WHERE argument to the SQL statement
        strSQL &= " WHERE " & Join(aliParams.ToArray, " AND ")
      End If

      'Create a command and add parameters
      Using adCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' The parameter names must match the @names written into the WHERE text above, or the
        ' server reports an undeclared variable.
        With adCommand.Parameters
          ' Add the range of parameters to the command
          .AddRange(aspParams)
        End With

        ' Create a data adapter
        Using sdaAdapter As New SqlClient.SqlDataAdapter(adCommand)
          ' Initialise a mew typed data table
          GetRecordLike = New clsDstblBoatSplits
          ' Fill the typed data table with matching records
          sdaAdapter.Fill(GetRecordLike, "tblBoatSplits")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Re-throw the error
      Throw

    Catch ex As Exception
      ' Re-throw the error with some debug info
      Throw New ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)

    End Try
  End Function
#End Region

End Class
