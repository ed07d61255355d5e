Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbtblBoatSplits

#Region "clsDbtblBoatSplits.GetDataSet Function (With Sort on ALL Fields)"

  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataSetSort
    ' Description:	Accepts an OrderBy clause, one or more parameters and returns a DataSet
    ' Parameters:	FieldWithParameter(s) from table tblBoatSplits
    ' **********************************************************************
    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' Trim strips '@' from both ends of the name to get the column name. The untrimmed name
        ' stays as the placeholder so it matches the parameter attached to the command. The name
        ' must therefore spell a real column of tblBoatSplits, or SQL Server reports an invalid
        ' column name.
        sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Build the ORDER BY clause
      strSQL &= " ORDER BY " & strOrderBy
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        ' AddRange attaches the caller's own SqlParameter objects. A SqlParameter can belong to
        ' only one parameter collection at a time, so callers build new parameters for each call.
        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' Attach all incoming parameters
          scCommand.Parameters.AddRange(aspParams)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            ' The return variable is assigned before Fill. If Fill throws, control leaves through
            ' the Catch, so callers never receive a partly filled set.
            GetDataSetSort = New clsDstblBoatSplits
            ' Naming the source table makes Fill load the typed set's tblBoatSplits table. Without
            ' the name, Fill would create a separate table called "Table".
            daAdapter.Fill(GetDataSetSort, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataSetLike Function"

  ''' <summary>
  ''' Same filtering rules as the parameter overload of GetDataSetSort, except that string values
  ''' use LIKE. There is no ORDER BY, so rows come back in whatever order SQL Server returns them.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataSetLike
    ' Description:	Accepts one or more LIKE parameters and returns a DataSet
    ' Parameters:	FieldWithParameters(s) from table tblBoatSplits
    ' **********************************************************************
    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' Use a LIKE test for strings and an = test for all other fields
        If TypeOf pParam.Value Is String Then
          ' The string value is used as a LIKE pattern, so callers add their own wildcards: "A%"
          ' matches grader bins starting with A. A value with no wildcards behaves like an
          ' equality test, but any %, _ or [ inside the value still acts as a pattern character.
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
        Else
          ' The choice depends on the runtime type of Value, not on DbType. A Guid, a number, a
          ' date or a Value of Nothing therefore gets an = test here.
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
        End If
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' Attach all incoming parameters
          scCommand.Parameters.AddRange(aspParams)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            GetDataSetLike = New clsDstblBoatSplits
            daAdapter.Fill(GetDataSetLike, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataSetLikeSort Function"

  ''' <summary>
  ''' Combines the LIKE/= filtering of GetDataSetLike with strOrderBy, which is added after the
  ''' WHERE clause. The same ORDER BY rules apply as in GetDataSetSort: the text is inserted as
  ''' written and must not be empty.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataSetLikeSort
    ' Description:	Accepts an OrderBy clause, one or more LIKE parameters and returns a DataSet
    ' Parameters:	FieldWithParameters(s) from table tblBoatSplits
    ' **********************************************************************
    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' Use a LIKE test for strings and an = test for all other fields
        If TypeOf pParam.Value Is String Then
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
        Else
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
        End If
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Build the ORDER BY clause
      strSQL &= " ORDER BY " & strOrderBy
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' Attach all incoming parameters
          scCommand.Parameters.AddRange(aspParams)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            GetDataSetLikeSort = New clsDstblBoatSplits
            daAdapter.Fill(GetDataSetLikeSort, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataSet Function (WHERE on Primary Key)"

  ''' <summary>
  ''' The only value in the SQL is the key itself, bound as a parameter. A key that matches nothing
  ''' returns the data set with an empty tblBoatSplits table, not Nothing.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal guidfldBoatSplitID As System.Guid) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataSet
    ' Description:	Accepts a primary key and returns a Strongly typed dataset
    ' Parameters:	fldBoatSplitID Field (uniqueidentifier)
    ' **********************************************************************
    Try
      Dim strSQL As String

      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' No need to use parameters because we only had one
          scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            GetDataSet = New clsDstblBoatSplits
            daAdapter.Fill(GetDataSet, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataSetSort Function (WHERE on Primary Key)"

  ''' <summary>
  ''' Same query as GetDataSet(Guid) with strOrderBy added at the end. The ORDER BY text must not be
  ''' empty, or SQL Server rejects the statement.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidfldBoatSplitID As System.Guid) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataSetSort
    ' Description:	Accepts an OrderBy clause and primary key and returns a Strongly typed dataset
    ' Parameters:	fldBoatSplitID Field (uniqueidentifier)
    ' **********************************************************************
    Try
      Dim strSQL As String

      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID ORDER BY " & strOrderBy
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' No need to use parameters because we only had one
          scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            GetDataSetSort = New clsDstblBoatSplits
            daAdapter.Fill(GetDataSetSort, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetRecord Function (WHERE on Primary Key)"

  ''' <summary>
  ''' Runs the same query as GetDataSet(Guid). The only difference is that error messages name
  ''' GetRecord.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal guidfldBoatSplitID As System.Guid) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetRecord
    ' Description:	Accepts a primary key and returns a Strongly typed dataset
    ' Parameters:	fldBoatSplitID Field (uniqueidentifier)
    ' **********************************************************************
    Try
      Dim strSQL As String

      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' No need to use parameters because we only had one
          scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            GetRecord = New clsDstblBoatSplits
            daAdapter.Fill(GetRecord, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetRecord Function"

  ''' <summary>
  ''' Despite the name, this returns every row that matches all the parameters, not just one. With
  ''' no parameters it returns the whole table. It builds the same filter as the parameter overload
  ''' of GetDataSetSort, without ORDER BY.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetRecord
    ' Description:	Accepts one or more parameters and returns a DataSet
    ' Parameters:	FieldWithParameter(s) from table tblBoatSplits
    ' **********************************************************************
    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' Two parameters with the same name would produce two declarations of the same SQL
        ' variable, and the statement fails. Pass each column at most once.
        sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' Attach all incoming parameters
          scCommand.Parameters.AddRange(aspParams)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            GetRecord = New clsDstblBoatSplits
            daAdapter.Fill(GetRecord, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetRecordLike Function"

  ''' <summary>
  ''' Same as GetRecord(params), but a parameter whose Value is a String is tested with LIKE, so
  ''' callers supply the wildcards.
  ''' </summary>
  Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetRecordLike
    ' Description:	Accepts one or more LIKE parameters and returns a DataSet
    ' Parameters:	FieldWithParameters(s) from table tblBoatSplits
    ' **********************************************************************
    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' Use a LIKE test for strings and an = test for all other fields
        If TypeOf pParam.Value Is String Then
          ' Without % or _ in the value, this matches only text equal to the pattern. The caller
          ' decides how wide the match is.
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
        Else
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
        End If
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Open the connection and execute the SELECT command
      Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' Open the database connection
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' Attach all incoming parameters
          scCommand.Parameters.AddRange(aspParams)
          ' Create and fill the DataSet
          Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
            GetRecordLike = New clsDstblBoatSplits
            daAdapter.Fill(GetRecordLike, "tblBoatSplits")
          End Using
        End Using

        ' Close the connection
        scConnection.Close()
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataRow Function"

  ''' <summary>
  ''' Uses the caller's connection and never opens or closes it directly. SqlDataAdapter.Fill opens
  ''' a closed connection and closes it again, and it leaves an already open connection open. The
  ''' whole table is read, but only the first row is returned. Without ORDER BY, which row comes
  ''' first is not defined. An empty table returns Nothing.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDbtblBoatSplits.clsDrtblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataRow
    ' Description:	Returns a single DataRow
    ' Parameters:	(None)
    ' **********************************************************************
    GetDataRow = Nothing

    ' The ThreadAbortException catch must stay ahead of the general catch, or an abort would be
    ' wrapped like any other error. Every other failure, such as a bad parameter name, an unknown
    ' column or a connection error, reaches callers as an ApplicationException with the original
    ' error as InnerException.
    Try
      Dim strSQL As String

      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Create and fill the DataTable
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
          Using dtTable As New clsDbtblBoatSplits.clsDttblBoatSplits
            ' All rows are loaded even though at most one is returned. Narrow the query with the
            ' parameter overloads when the table is large.
            daAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then
              GetDataRow = CType(dtTable.Rows(0), clsDbtblBoatSplits.clsDrtblBoatSplits)
            End If
          End Using
        End Using
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataRow Function (Single Parameter)"

  ''' <summary>
  ''' Filters with = on every parameter, joined with AND, and uses the caller's connection. Only the
  ''' first matching row is returned, or Nothing when none match. With several matches and no ORDER
  ''' BY, the row returned is not fixed.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDrtblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataRow
    ' Description:	Accepts one or more parameters and returns a single DataRow
    ' Parameters:	FieldsWithParameter(s) from table tblBoatSplits
    ' **********************************************************************
    GetDataRow = Nothing

    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' The '@'-stripped name becomes the column, so "@fldGraderBin" filters [fldGraderBin]. An
        ' empty ParamArray adds no WHERE clause, and the first row of the whole table is returned.
        sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Create and fill the DataTable
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Attach all incoming parameters
        scCommand.Parameters.AddRange(aspParams)
        Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
          Using dtTable As New clsDbtblBoatSplits.clsDttblBoatSplits
            daAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then
              GetDataRow = CType(dtTable.Rows(0), clsDbtblBoatSplits.clsDrtblBoatSplits)
            End If
          End Using
        End Using
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataRowLike Function (Single Parameter)"

  ''' <summary>
  ''' Row-returning version of GetDataSetLike: String values use LIKE, everything else uses =.
  ''' Returns the first matching row or Nothing. It uses the caller's connection, whose open or
  ''' closed state Fill leaves as it found it.
  ''' </summary>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDrtblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataRowLike
    ' Description:	Accepts one or more LIKE parameters and returns a single DataRow
    ' Parameters:	FieldsWithParameter(s) from table tblBoatSplits
    ' **********************************************************************
    GetDataRowLike = Nothing

    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' Use a LIKE test for strings and an = test for all other fields
        If TypeOf pParam.Value Is String Then
          ' Callers supply the wildcards. With a broad pattern such as "%", many rows can match
          ' and only an unspecified one of them is returned.
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
        Else
          sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
        End If
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Create and fill the DataTable
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Attach all incoming parameters
        scCommand.Parameters.AddRange(aspParams)
        Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
          Using dtTable As New clsDbtblBoatSplits.clsDttblBoatSplits
            daAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then
              GetDataRowLike = CType(dtTable.Rows(0), clsDbtblBoatSplits.clsDrtblBoatSplits)
            End If
          End Using
        End Using
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataRow Function (WHERE on Primary Key)"

  ''' <summary>
  ''' Looks up a row by fldBoatSplitID on the caller's connection. Returns Nothing when the key is
  ''' not found, so callers must check for Nothing before reading fields.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidfldBoatSplitID As System.Guid) As clsDbtblBoatSplits.clsDrtblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataRow
    ' Description:	Accepts a primary key and returns a single DataRow
    ' Parameters:	fldBoatSplitID Field (uniqueidentifier)
    ' **********************************************************************
    GetDataRow = Nothing

    Try
      Dim strSQL As String

      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] WHERE [fldBoatSplitID] = @fldBoatSplitID"
      ' Create and fill the DataTable
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' No need to use parameters because we only had one
        scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)
        Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
          Using dtTable As New clsDbtblBoatSplits.clsDttblBoatSplits
            daAdapter.Fill(dtTable)
            ' The check keeps the Nothing assigned at the start when no row matched. Indexing
            ' Rows(0) on an empty table would throw instead.
            If dtTable.Rows.Count > 0 Then
              GetDataRow = CType(dtTable.Rows(0), clsDbtblBoatSplits.clsDrtblBoatSplits)
            End If
          End Using
        End Using
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataTable Function"

  ''' <summary>
  ''' Returns every row of tblBoatSplits in the typed table, using the caller's connection. An empty
  ''' table comes back as a table with zero rows, not Nothing. There is no ORDER BY, so row order is
  ''' not fixed.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDbtblBoatSplits.clsDttblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataTable
    ' Description:	Returns a DataTable
    ' Parameters:	(None)
    ' **********************************************************************

    Try
      Dim strSQL As String

      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Create and fill the DataTable
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTable = New clsDbtblBoatSplits.clsDttblBoatSplits
          daAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataTableSort Function"

  ''' <summary>
  ''' strOrderBy is inserted after ORDER BY exactly as given and must be a valid non-empty T-SQL
  ''' column list, for example "[fldBoatID], [fldGraderBin]". The connection is used as passed, and
  ''' Fill leaves its open or closed state unchanged.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDbtblBoatSplits.clsDttblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataTableSort
    ' Description:	Accepts an OrderBy clause and returns a DataTable
    ' Parameters:	(None)
    ' **********************************************************************

    Try
      Dim strSQL As String

      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] ORDER BY " & strOrderBy
      ' Create and fill the DataTable
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTableSort = New clsDbtblBoatSplits.clsDttblBoatSplits
          daAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "clsDbtblBoatSplits.GetDataTable Function (Single Parameter)"

  ''' <summary>
  ''' Filters with = on every parameter, joined with AND, and returns all matching rows on the
  ''' caller's connection. With no parameters it returns the whole table. No match gives an empty
  ''' table, not Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblBoatSplits.clsDttblBoatSplits
    ' **********************************************************************
    ' Routine:			clsDbtblBoatSplits.GetDataTable
    ' Description:	Accepts one or more parameters and returns a DataTable
    ' Parameters:	FieldsWithParameter(s) from table tblBoatSplits
    ' **********************************************************************

    Try
      Dim strSQL As String, sbWhere As System.Collections.Generic.List(Of String), pParam As System.Data.SqlClient.SqlParameter

      ' Initialize the WHERE clause string builder
      sbWhere = New System.Collections.Generic.List(Of String)
      ' Build the SQL SELECT statement
      strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"
      ' Iterate through the array of parameters and add to the WHERE clause
      For Each pParam In aspParams
        ' Require a leading '@' on the parameter name
        If Not pParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
        ' Example: parameters "@fldBoatID" and "@fldGraderBin" give "WHERE [fldBoatID] =
        ' @fldBoatID AND [fldGraderBin] = @fldGraderBin".
        sbWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
      Next
      ' Include the WHERE clause if we have any parameters
      If sbWhere.Count > 0 Then strSQL &= " WHERE " & Join(sbWhere.ToArray(), " AND ")
      ' Create and fill the DataTable
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' Attach all incoming parameters
        scCommand.Parameters.AddRange(aspParams)
        Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTable = New clsDbtblBoatSplits.clsDttblBoatSplits
          ' Filling a typed table directly needs no source table name. Result columns are matched
          ' to the table's columns by name, so the SELECT list and the typed table must keep the
          ' same column names.
          daAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch thErr As System.Threading.ThreadAbortException
      ' Do not trap ThreadAbort errors
      Throw
    Catch ex As Exception
      ' Trap all errors
      Throw New System.ApplicationException("clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & ex.Message, ex)
    End Try
  End Function

#End Region

End Class
