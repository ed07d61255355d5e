Partial Friend NotInheritable Class clsDbtblProduct

  ''' <summary>
  ''' Retrieves data from table "tblProduct"
  ''' </summary>
  ''' <param name="dsDataSet">Dataset that the table will be filled with</param>
  ''' <param name="strOrderBy">Fields to sort by for this fill</param>
  ''' <param name="scConnection">SqlConnection to be used for the table fill</param>
  ''' <param name="aspParams">Optional list of SqlParameter objects to filter and sort the data (e.g. filter to include records where ..., or order by ...)</param>
  ''' <remarks></remarks>
  Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

      ' Each parameter name doubles as the column name, so "@ProductFrozen" becomes
      ' "[ProductFrozen] = @ProductFrozen". Only names of columns in tblProduct work. A name
      ' without the leading '@' is rejected before any SQL is sent.
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next

      ' With no parameters there is no WHERE clause and every product row is returned. Several
      ' parameters are combined with AND, e.g. "[ProductID] = @ProductID AND [ProductFrozen] =
      ' @ProductFrozen".
      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If

      ' strOrderBy is appended as SQL text, not as a parameter, so it must be a valid ORDER BY
      ' list such as "[ProductDescription] DESC". An empty string leaves ORDER BY with nothing
      ' after it, and SQL Server rejects the statement.
      strSQL &= " ORDER BY " & strOrderBy

      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
        ' The same parameter objects named in the WHERE text are attached here. SqlClient rejects
        ' a parameter still contained in another command's collection, so each call needs
        ' parameters not already attached elsewhere.
        scmSelect.Parameters.AddRange(aspParams)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          ' Rows are added to the DataSet table "tblProduct", which is created if absent, and rows
          ' already in it are not cleared first. The adapter opens a closed connection for the
          ' fill and closes it again, and leaves an already open one open.
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using

    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      ' Every failure is rewrapped as an ApplicationException with the original as InnerException.
      ' The message prefix reads "Fill" for all fill variants.
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Retrieves data from table "tblProduct"
  ''' </summary>
  ''' <param name="dsDataSet">Dataset that the table will be filled with</param>
  ''' <param name="scConnection">SqlConnection to be used for the table fill</param>
  ''' <param name="aspParams">Optional list of SqlParameter objects to filter and sort the data (e.g. filter to include records where ..., or order by ...)</param>
  ''' <remarks></remarks>
  Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    ' Works like the parameter FillSort but with no ORDER BY, so the row order is whatever SQL
    ' Server returns.
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Only String values get LIKE. Int and Bit values, and a DBNull description, fall to '='.
        ' A plain string without wildcards makes LIKE behave as an exact match, and
        ' LikeParamProductDescription supplies the surrounding '%'. Comparing with NULL by '='
        ' matches no rows under the default ANSI_NULLS setting.
        If TypeOf (spParam.Value) Is String Then
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
        Else
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        End If
      Next

      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If

      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
        scmSelect.Parameters.AddRange(aspParams)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using

    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Retrieves data from table "tblProduct"
  ''' </summary>
  ''' <param name="dsDataSet">Dataset that the table will be filled with</param>
  ''' <param name="strOrderBy">Fields to sort by for this fill</param>
  ''' <param name="scConnection">SqlConnection to be used for the table fill</param>
  ''' <param name="aspParams">Optional list of SqlParameter objects to filter and sort the data (e.g. filter to include records where ..., or order by ...)</param>
  ''' <remarks></remarks>
  Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
                                     ByVal strOrderBy As String, _
                                     ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    ' Combines the LIKE rule of FillLike with the ORDER BY of FillSort. strOrderBy is inserted as
    ' SQL text the same way.
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf (spParam.Value) Is String Then
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
        Else
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        End If
      Next

      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If

      strSQL &= " ORDER BY " & strOrderBy

      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
        scmSelect.Parameters.AddRange(aspParams)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using

    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Loads the rows whose ProductID equals intProductID. No match adds no rows and raises no error.
  ''' </summary>
  Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer)
    Try
      Dim strSQL As String
      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] WHERE [ProductID] = @ProductID"
      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
        scmSelect.Parameters.AddWithValue("@ProductID", intProductID)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' strOrderBy only orders the rows matching the single ID and is inserted as SQL text, so an
  ''' empty value makes the statement fail.
  ''' </summary>
  Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer)
    Try
      Dim strSQL As String
      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] WHERE [ProductID] = @ProductID" & " ORDER BY " & strOrderBy
      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
        scmSelect.Parameters.AddWithValue("@ProductID", intProductID)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Loads the whole table with no filter. The command is enlisted in stTransaction because
  ''' SqlClient refuses to run a command on a connection with a pending transaction unless the
  ''' command's Transaction is that transaction. Passing Nothing works only when the connection has
  ''' no open transaction.
  ''' </summary>
  Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
    Try
      Dim strSQL As String
      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
    Try
      Dim strSQL As String
      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]" & " ORDER BY " & strOrderBy
      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Uses the same '=' filtering as the parameter FillSort without ORDER BY, run inside
  ''' stTransaction. No parameters returns the whole table.
  ''' </summary>
  Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next

      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If

      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddRange(aspParams)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using

    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Transaction variant of the parameter FillSort. The same column-name and ORDER BY text rules
  ''' apply.
  ''' </summary>
  Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next

      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If

      strSQL &= " ORDER BY " & strOrderBy

      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddRange(aspParams)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using

    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Transaction variant of FillLike. String values still select LIKE, and all others use '='.
  ''' </summary>
  Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf (spParam.Value) Is String Then
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
        Else
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        End If
      Next

      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If

      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddRange(aspParams)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using

    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
                                     ByVal strOrderBy As String, _
                                     ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal stTransaction As SqlClient.SqlTransaction, _
                                     ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf (spParam.Value) Is String Then
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
        Else
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        End If
      Next

      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If

      strSQL &= " ORDER BY " & strOrderBy

      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddRange(aspParams)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using

    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intProductID As Integer)
    Try
      Dim strSQL As String
      strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] WHERE [ProductID] = @ProductID"
      Using scmSelect As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddWithValue("@ProductID", intProductID)
        Using adpAdapter As New System.Data.SqlClient.SqlDataAdapter(scmSelect)
          adpAdapter.Fill(dsDataSet, "tblProduct")
        End Using
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Fill: Error retrieving data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes records from table "tblProduct"
  ''' based on primary key(s)
  ''' </summary>
  ''' <param name="intProductID">Value for field ProductID</param>
  ''' <remarks></remarks>
  Friend Shared Sub Delete(ByVal intProductID As Integer)
    ' Opens its own connection from g_strConnectionString, so the delete runs outside any
    ' transaction the caller holds and takes effect when ExecuteNonQuery returns. An ID with no
    ' row deletes nothing and raises no error.
    Try
      Dim strSQL As String
      strSQL = "DELETE FROM [tblProduct] WHERE [ProductID] = @ProductID"
      Using scmDelete As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        scmDelete.Open()
        Using sccCommand As New System.Data.SqlClient.SqlCommand(strSQL, scmDelete)
          sccCommand.Parameters.AddWithValue("@ProductID", intProductID)
          sccCommand.ExecuteNonQuery()
        End Using
        scmDelete.Close()
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Delete: Error deleting data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes records from table "tblProduct" based on field(s)
  ''' passed in as paramter(s).
  ''' </summary>
  ''' <param name="aspParams">SqlParameter array used to filter the delete statement</param>
  ''' <remarks></remarks>
  Friend Shared Sub Delete(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    ' Deletes the rows that match all parameters, combined with AND and compared with '=' only.
    ' There is no LIKE form. With no parameters the statement has no WHERE clause and removes
    ' every row in tblProduct.
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)

      strSQL = "DELETE FROM [tblProduct]"

      Using scmDelete As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before the parameter names are checked. A name lacking '@'
        ' throws inside the Using block, so the connection is still disposed.
        scmDelete.Open()
        For Each spParam In aspParams
          If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
          salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        Next

        If salParams.Count > 0 Then
          strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
        End If

        Using sccCommand As New System.Data.SqlClient.SqlCommand(strSQL, scmDelete)
          sccCommand.Parameters.AddRange(aspParams)
          sccCommand.ExecuteNonQuery()
        End Using
        scmDelete.Close()
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Delete: Error deleting data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' The caller owns scConnection and must have it open, because ExecuteNonQuery does not open it
  ''' the way the adapter fills do. It fails if the connection has a pending transaction; the
  ''' transaction overload covers that case.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer)
    Try
      Dim strSQL As String
      strSQL = "DELETE FROM [tblProduct] WHERE [ProductID] = @ProductID"
      Using sccCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
        sccCommand.Parameters.AddWithValue("@ProductID", intProductID)
        sccCommand.ExecuteNonQuery()
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Delete: Error deleting data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Same empty-parameter rule as the self-connecting Delete: no parameters deletes every row, here
  ''' on the caller's open connection.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)
      strSQL = "DELETE FROM [tblProduct]"
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next
      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If
      Using sccCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
        sccCommand.Parameters.AddRange(aspParams)
        sccCommand.ExecuteNonQuery()
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Delete: Error deleting data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' Runs inside stTransaction, so the delete is undone if the caller rolls back.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intProductID As Integer)
    Try
      Dim strSQL As String
      strSQL = "DELETE FROM [tblProduct] WHERE [ProductID] = @ProductID"
      Using sccCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        sccCommand.Parameters.AddWithValue("@ProductID", intProductID)
        sccCommand.ExecuteNonQuery()
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Delete: Error deleting data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  ''' <summary>
  ''' With no parameters this removes every row, though only as part of stTransaction until the
  ''' caller commits.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    Try
      Dim strSQL As String
      Dim spParam As System.Data.SqlClient.SqlParameter
      Dim salParams As New System.Collections.Generic.List(Of String)
      strSQL = "DELETE FROM [tblProduct]"
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        salParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next
      If salParams.Count > 0 Then
        strSQL &= " WHERE " & Join(salParams.ToArray, " AND ")
      End If
      Using sccCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        sccCommand.Parameters.AddRange(aspParams)
        sccCommand.ExecuteNonQuery()
      End Using
    Catch exError As System.Threading.ThreadAbortException
      'This exception happens as a result of a Response.Redirect and can safely be ignored. It is automatically re-thrown by the framework.
      Throw
    Catch exError As System.Exception
      Throw New System.ApplicationException("clsDbtblProduct.Delete: Error deleting data from table ""tblProduct"": " & exError.Message, exError)
    End Try
  End Sub

  Friend Shared Function ParamProductID(ByVal intProductID As Integer) As System.Data.SqlClient.SqlParameter
    Return New System.Data.SqlClient.SqlParameter With {.ParameterName = "@ProductID", .SqlDbType = SqlDbType.Int, .Value = intProductID}
  End Function

  ''' <summary>
  ''' Nothing becomes DBNull, and '=' against NULL matches no rows under default ANSI_NULLS, so this
  ''' cannot select products lacking a description. The value is sent as NVarChar. In FillLike it
  ''' goes through LIKE, where it matches exactly unless it contains wildcard characters.
  ''' </summary>
  Friend Shared Function ParamProductDescription(ByVal strProductDescription As String) As System.Data.SqlClient.SqlParameter
    Dim spParam As New System.Data.SqlClient.SqlParameter
    With spParam
      .ParameterName = "@ProductDescription"
      .SqlDbType = SqlDbType.NVarChar
      If strProductDescription Is Nothing Then
        .Value = System.DBNull.Value
      Else
        .Value = strProductDescription
      End If
    End With
    Return spParam
  End Function

  ''' <summary>
  ''' Wraps the text in '%' for a contains match and brackets any '%' so it matches a literal
  ''' percent sign, e.g. "50%" becomes "%50[%]%". An empty string gives "%%", which matches every
  ''' non-NULL description. Unlike ParamProductDescription, Nothing is not turned into DBNull;
  ''' Replace is called on it and throws.
  ''' </summary>
  Friend Shared Function LikeParamProductDescription(ByVal strProductDescription As String) As System.Data.SqlClient.SqlParameter
    Return New System.Data.SqlClient.SqlParameter With {.ParameterName = "@ProductDescription", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strProductDescription.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
  End Function

  ''' <summary>
  ''' Nothing becomes DBNull, which an '=' filter never matches under default ANSI_NULLS. True and
  ''' False are sent as bit 1 and 0.
  ''' </summary>
  Friend Shared Function ParamProductFrozen(ByVal blnProductFrozen As System.Nullable(Of Boolean)) As System.Data.SqlClient.SqlParameter
    Dim spParam As New System.Data.SqlClient.SqlParameter
    With spParam
      .ParameterName = "@ProductFrozen"
      .SqlDbType = SqlDbType.Bit
      If blnProductFrozen Is Nothing Then
        .Value = System.DBNull.Value
      Else
        .Value = blnProductFrozen
      End If
    End With
    Return spParam
  End Function

End Class
