#Region "Imports statements"

Imports System.Data.SqlClient

#End Region

Partial Friend Class clsDbtblSheets

#Region "Fill Methods"

    ''' <summary>
    ''' Retrieves data from table "tblSheets" into typed dataset dsDataSet.
    ''' </summary>
    ''' <param name="dsDataSet">Dataset to hold the retrieved rows from database (Dataset passed by reference).</param>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="stTransaction">The System.Data.SqlClient.SqlTransaction object to enlist this method in (may be Nothing).</param>
    ''' <param name="aspParams">Optional parameters. Each lookup parameter must:
    ''' <list type="table">
    ''' <listheader><term>Element</term><description>Description</description></listheader>
    ''' <item>
    ''' <term>#1</term>
    ''' <description>Name of the field in the table whose value should be compared.</description>
    ''' </item>
    ''' <item>
    ''' <term>#2</term>
    ''' <description>The value that a record must contain for the specified field in order to be considered a match.</description>
    ''' </item>
    ''' </list></param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                             ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim alsWhere As New List(Of String)

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] " + _
                     "FROM [tblSheets]"

            ' Add where clause for each given parameter
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If alsWhere.Count > 0 Then strSQL += " WHERE " & Join(alsWhere.ToArray, " AND ")

            ' Retrieve the records
            Using scmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmdCommand)
                    sdaAdapter.Fill(dsDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Retrieves data from table "tblSheets" into typed dataset dsDataSet.
    ''' </summary>
    ''' <param name="dsDataSet">Dataset to hold the retrieved rows from database (Dataset passed by reference).</param>
    ''' <param name="strOrderBy">SQL Order By expression.</param>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="stTransaction">The System.Data.SqlClient.SqlTransaction object to enlist this method in (may be Nothing).</param>
    ''' <param name="aspParams">Optional parameters. Each lookup parameter must:
    ''' <list type="table">
    ''' <listheader><term>Element</term><description>Description</description></listheader>
    ''' <item>
    ''' <term>#1</term>
    ''' <description>Name of the field in the table whose value should be compared.</description>
    ''' </item>
    ''' <item>
    ''' <term>#2</term>
    ''' <description>The value that a record must contain for the specified field in order to be considered a match.</description>
    ''' </item>
    ''' </list></param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
                                 ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                 ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim alsWhere As New List(Of String)

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] " + _
                     "FROM [tblSheets]"

            ' Add where clause for each given parameter
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If alsWhere.Count > 0 Then strSQL += " WHERE " & Join(alsWhere.ToArray, " AND ")

            ' Add order by clause
            strSQL += " ORDER BY " + strOrderBy

            ' Retrieve the records
            Using scmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmdCommand)
                    sdaAdapter.Fill(dsDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Retrieves data from table "tblSheets" into typed dataset dsDataSet.
    ''' </summary>
    ''' <param name="dsDataSet">Dataset to hold the retrieved rows from database (Dataset passed by reference).</param>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="stTransaction">The System.Data.SqlClient.SqlTransaction object to enlist this method in (may be Nothing).</param>
    ''' <param name="aspParams">Optional parameters. Each lookup parameter must:
    ''' <list type="table">
    ''' <listheader><term>Element</term><description>Description</description></listheader>
    ''' <item>
    ''' <term>#1</term>
    ''' <description>Name of the field in the table whose value should be compared.</description>
    ''' </item>
    ''' <item>
    ''' <term>#2</term>
    ''' <description>The value that a record must contain for the specified field in order to be considered a match.</description>
    ''' </item>
    ''' </list></param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, _
                                 ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                 ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim alsWhere As New List(Of String)

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] " + _
                     "FROM [tblSheets]"

            ' Add where clause for each given parameter
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If alsWhere.Count > 0 Then strSQL += " WHERE " & Join(alsWhere.ToArray, " AND ")

            ' Retrieve the records
            Using scmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmdCommand)
                    sdaAdapter.Fill(dsDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Retrieves data from table "tblSheets" into typed dataset dsDataSet.
    ''' </summary>
    ''' <param name="dsDataSet">Dataset to hold the retrieved rows from database (Dataset passed by reference).</param>
    ''' <param name="strOrderBy">SQL Order By expression.</param>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="stTransaction">The System.Data.SqlClient.SqlTransaction object to enlist this method in (may be Nothing).</param>
    ''' <param name="aspParams">Optional parameters. Each lookup parameter must:
    ''' <list type="table">
    ''' <listheader><term>Element</term><description>Description</description></listheader>
    ''' <item>
    ''' <term>#1</term>
    ''' <description>Name of the field in the table whose value should be compared.</description>
    ''' </item>
    ''' <item>
    ''' <term>#2</term>
    ''' <description>The value that a record must contain for the specified field in order to be considered a match.</description>
    ''' </item>
    ''' </list></param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
                                     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim alsWhere As New List(Of String)

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] " + _
                     "FROM [tblSheets]"

            ' Add where clause for each given parameter
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If alsWhere.Count > 0 Then strSQL += " WHERE " & Join(alsWhere.ToArray, " AND ")

            ' Add order by clause
            strSQL += " ORDER BY " + strOrderBy

            ' Retrieve the records
            Using scmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmdCommand)
                    sdaAdapter.Fill(dsDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Retrieves data from table "tblSheets" into typed dataset dsDataSet.
    ''' To set up the parameters use method Param&lt;column name&gt;, for example ParamSheetID(...).
    ''' </summary>
    ''' <param name="dsDataSet">Dataset to hold the retrieved rows from database (Dataset passed by reference).</param>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="stTransaction">The System.Data.SqlClient.SqlTransaction object to enlist this method in (may be Nothing).</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                             ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                             ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] " + _
                     "FROM [tblSheets] " + _
                     "WHERE [SheetID] = @SheetID"

            ' Retrieve the records
            Using scmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmdCommand)
                    sdaAdapter.Fill(dsDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes rows in table "tblSheets" for a record that matches the specified criteria.
    ''' </summary>
    ''' <param name="intSheetID">Value to match in table column [SheetID].</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Delete(ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [tblSheets] " + _
                     "WHERE [SheetID] = @SheetID"
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using scmdCommand As New SqlCommand(strSQL, sqlConn)

                    scmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                    scmdCommand.ExecuteNonQuery()
                End Using

                sqlConn.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Delete: Error deleting data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes rows in table "tblSheets" for records that match the specified criteria.
    ''' </summary>
    ''' <param name="aspParams">Optional parameters. Each lookup parameter must:
    ''' <list type="table">
    ''' <listheader><term>Element</term><description>Description</description></listheader>
    ''' <item>
    ''' <term>#1</term>
    ''' <description>Name of the field in the table whose value should be compared.</description>
    ''' </item>
    ''' <item>
    ''' <term>#2</term>
    ''' <description>The value that a record must contain for the specified field in order to be considered a match.</description>
    ''' </item>
    ''' </list></param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim alsWhere As New List(Of String)

            strSQL = "DELETE FROM [tblSheets]"
            Using scConn As New SqlConnection(g_strConnectionString)
                scConn.Open()

                ' Add where clause for each given parameter
                For Each spParam As SqlParameter In aspParams
                    If Not spParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                    End If
                    alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                Next

                If alsWhere.Count > 0 Then strSQL += " WHERE " & Join(alsWhere.ToArray, " AND ")

                Using scmdCommand As New SqlCommand(strSQL, scConn)
                    scmdCommand.Parameters.AddRange(aspParams)
                    scmdCommand.ExecuteNonQuery()
                End Using

                scConn.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Delete: Error deleting data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes rows in table "tblSheets" for a record that matches the specified criteria.
    ''' </summary>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="intSheetID">Value to match in table column [SheetID].</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [tblSheets] " + _
                     "WHERE [SheetID] = @SheetID"
            Using scmdCommand As New SqlCommand(strSQL, scConnection)

                scmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                scmdCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Delete: Error deleting data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes rows in table "tblSheets" for records that match the specified criteria.
    ''' </summary>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="aspParams">Optional parameters. Each lookup parameter must:
    ''' <list type="table">
    ''' <listheader><term>Element</term><description>Description</description></listheader>
    ''' <item>
    ''' <term>#1</term>
    ''' <description>Name of the field in the table whose value should be compared.</description>
    ''' </item>
    ''' <item>
    ''' <term>#2</term>
    ''' <description>The value that a record must contain for the specified field in order to be considered a match.</description>
    ''' </item>
    ''' </list></param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim alsWhere As New List(Of String)

            strSQL = "DELETE FROM [tblSheets]"

            ' Add where clause for each given parameter
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If alsWhere.Count > 0 Then strSQL += " WHERE " & Join(alsWhere.ToArray, " AND ")

            Using scmdCommand As New SqlCommand(strSQL, scConnection)

                scmdCommand.Parameters.AddRange(aspParams)
                scmdCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Delete: Error deleting data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes rows in table "tblSheets" for a record that matches the specified criteria.
    ''' </summary>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="stTransaction">The System.Data.SqlClient.SqlTransaction object to enlist this method in (may be Nothing).</param>
    ''' <param name="intSheetID">Value to match in table column [SheetID].</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [tblSheets] " + _
                     "WHERE [SheetID] = @SheetID"
            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                scmdCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Delete: Error deleting data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes rows in table "tblSheets" for records that match the specified criteria.
    ''' </summary>
    ''' <param name="scConnection">The System.Data.SqlClient.SqlConnection object to be used.</param>
    ''' <param name="stTransaction">The System.Data.SqlClient.SqlTransaction object to enlist this method in (may be Nothing).</param>
    ''' <param name="aspParams">Optional parameters. Each lookup parameter must:
    ''' <list type="table">
    ''' <listheader><term>Element</term><description>Description</description></listheader>
    ''' <item>
    ''' <term>#1</term>
    ''' <description>Name of the field in the table whose value should be compared.</description>
    ''' </item>
    ''' <item>
    ''' <term>#2</term>
    ''' <description>The value that a record must contain for the specified field in order to be considered a match.</description>
    ''' </item>
    ''' </list></param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim alsWhere As New List(Of String)

            strSQL = "DELETE FROM [tblSheets]"

            ' Add where clause for each given parameter
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If alsWhere.Count > 0 Then strSQL += " WHERE " & Join(alsWhere.ToArray, " AND ")

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scmdCommand.Parameters.AddRange(aspParams)
                scmdCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exException As Exception
            Throw New ApplicationException("clsDbtblSheets.Delete: Error deleting data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Sub

#End Region

#Region "Param Methods"

    ''' <summary>
    ''' Return parameter for column [SheetID].
    ''' </summary>
    ''' <param name="intSheetID">Value for the parameter.</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Function ParamSheetID(ByVal intSheetID As Integer) As SqlParameter

        Return New SqlParameter With {.ParameterName = "@SheetID", .SqlDbType = SqlDbType.Int, .Value = intSheetID}

    End Function

    ''' <summary>
    ''' Return parameter for column [SheetDate].
    ''' </summary>
    ''' <param name="dtSheetDate">Value for the parameter.</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Function ParamSheetDate(ByVal dtSheetDate As Date?) As SqlParameter

        Dim spParam As New SqlParameter

        spParam.ParameterName = "@SheetDate"
        spParam.SqlDbType = SqlDbType.DateTime2
        If dtSheetDate Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = dtSheetDate
        End If
        Return spParam

    End Function

    ''' <summary>
    ''' Return parameter for column [SheetEmployeeID].
    ''' </summary>
    ''' <param name="intSheetEmployeeID">Value for the parameter.</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Function ParamSheetEmployeeID(ByVal intSheetEmployeeID As Integer?) As SqlParameter

        Dim spParam As New SqlParameter

        spParam.ParameterName = "@SheetEmployeeID"
        spParam.SqlDbType = SqlDbType.Int
        If intSheetEmployeeID Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intSheetEmployeeID
        End If
        Return spParam

    End Function

    ''' <summary>
    ''' Return parameter for column [SheetSnapshot].
    ''' </summary>
    ''' <param name="blnSheetSnapshot">Value for the parameter.</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Function ParamSheetSnapshot(ByVal blnSheetSnapshot As Boolean?) As SqlParameter

        Dim spParam As New SqlParameter

        spParam.ParameterName = "@SheetSnapshot"
        spParam.SqlDbType = SqlDbType.Bit
        If blnSheetSnapshot Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = blnSheetSnapshot
        End If
        Return spParam

    End Function

    ''' <summary>
    ''' Return parameter for column [SheetDailyStaff].
    ''' </summary>
    ''' <param name="intSheetDailyStaff">Value for the parameter.</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> image</para>
    ''' </remarks>
    Friend Shared Function ParamSheetDailyStaff(ByVal intSheetDailyStaff As Integer?) As SqlParameter

        Dim spParam As New SqlParameter

        spParam.ParameterName = "@SheetDailyStaff"
        spParam.SqlDbType = SqlDbType.Int
        If intSheetDailyStaff Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intSheetDailyStaff
        End If
        Return spParam

    End Function

    ''' <summary>
    ''' Return parameter for column [SSMA_TimeStamp].
    ''' </summary>
    ''' <param name="abytSSMA_TimeStamp">Value for the parameter.</param>
    ''' <remarks>Table column descriptions:
    ''' <para><b>[SheetID]</b> int(32) NOT NULL auto-increment, PRIMARY KEY</para>
    ''' <para><b>[SheetDate]</b> datetime2(0)</para>
    ''' <para><b>[SheetEmployeeID]</b> int(32)</para>
    ''' <para><b>[SheetSnapshot]</b> bit(1)</para>
    ''' <para><b>[SheetDailyStaff]</b> int(32)</para>
    ''' <para><b>[SSMA_TimeStamp]</b> timestamp</para>
    ''' </remarks>
    Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp() As Byte) As SqlParameter

        Return New SqlParameter With {.ParameterName = "@SSMA_TimeStamp", .SqlDbType = SqlDbType.Timestamp, .Value = abytSSMA_TimeStamp}

    End Function

#End Region

#Region "GetSheetsSubbreport"

    Friend Shared Function GetSheetsSubreport(ByVal strSql As String) As DataTable

        Try
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        GetSheetsSubreport = New DataTable
                        sqlDa.Fill(GetSheetsSubreport)
                    End Using
                End Using

                sqlConn.Close()
            End Using

        Catch exException As Exception
            Throw New ApplicationException("clsDbtblDestination.GetSheetsSubreport: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Function

#End Region

#Region "GetSheets"
    Friend Shared Function GetSheets(ByVal strHaving As String) As DataTable

        Try
            Dim strSql As String = "SELECT tblSheets.SheetID, tblSheets.SheetDate, tblSheets.SheetEmployeeID, tblEmployees.FirstName, 
                        tblEmployees.LastName, tblBin.BinID, tblBin.BinDestinationID, tblDestination.DestinationName, 
                        tblDestination.DestinationLocal, tblBin.BinFishSpeciesID, tblBin.BinProductID, tblProduct.ProductDescription, 
                        tblProduct.ProductFrozen, tblBin.BinTotalWeight, tblBin.BinTotalCount, tblBin.BinTemperature, 
                        tblBin.BinAccurateWeight, tblBin.BinMix, tblBin.BoxSerialNo, tblBinDetails.BinDetailsBoatID, 
                        tblBoat.BoatName, tblBoat.BoatLicenseNo, tblBinDetails.BinDetailsFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, 
                        tblFishSpecies.FishSpeciesName, tblBinDetails.BinDetailsBoatCount, tblBinDetails.BinDetailsBoatWeight, tblBin.BinDate
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblDestination 
                        INNER JOIN (tblBoat 
                        INNER JOIN (((tblEmployees 
                        INNER JOIN tblSheets 
                        ON tblEmployees.EmployeeID = tblSheets.SheetEmployeeID) 
                        INNER JOIN tblBin 
                        ON tblSheets.SheetID = tblBin.BinSheetID) 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblBoat.BoatID = tblBinDetails.BinDetailsBoatID) 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID " & strHaving

            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        GetSheets = New DataTable
                        sqlDa.Fill(GetSheets)
                    End Using
                End Using

                sqlConn.Close()
            End Using

        Catch exException As Exception
            Throw New ApplicationException("clsDbtblDestination.GetSheets: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Function

    Friend Shared Function GetSummary(ByVal strHaving As String) As DataTable

        Try
            Dim strSql As String = "SELECT tblSheets.SheetID, tblBin.BinID, tblSheets.SheetDate, tblBin.BinDestinationID, tblDestination.DestinationName, 
                        tblDestination.DestinationLocal, tblDestination.DestinationStock, tblBinDetails.BinDetailsFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, 
                        tblBin.BinProductID, tblProduct.ProductDescription, tblProduct.ProductFrozen, tblBinDetails.BinDetailsBoatWeight, 
                        tblBinDetails.BinDetailsBoatCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, tblBin.BinMix, tblBin.BoxSerialNo, 
                        tblBinDetails.BinDetailsBoatID, tblBoat.BoatName, tblBin.BinSplit, tblBin.BinDate, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, tblBin.BinPalletID
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblDestination 
                        INNER JOIN (tblBoat 
                        INNER JOIN ((tblSheets 
                        INNER JOIN tblBin 
                        ON tblSheets.SheetID = tblBin.BinSheetID) 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblBoat.BoatID = tblBinDetails.BinDetailsBoatID) 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        WHERE (((tblDestination.DestinationStock)=1)) " & strHaving & "ORDER BY tblSheets.SheetID, tblBin.BinID, tblSheets.SheetDate, tblBin.BinDestinationID;"


            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        GetSummary = New DataTable
                        sqlDa.Fill(GetSummary)
                    End Using
                End Using

                sqlConn.Close()
            End Using

        Catch exException As Exception
            Throw New ApplicationException("clsDbtblDestination.GetSummary: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Function

    Friend Shared Function GetDPISheets(ByVal strHaving As String) As DataTable

        Try
            Dim strSql As String = "SELECT tblBin.BinID, tblSheets.SheetID, tblSheets.SheetDate, tblBin.BinDestinationID, tblDestination.DestinationName, 
                        tblDestination.DestinationLocal, tblBinDetails.BinDetailsFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, 
                        tblBin.BinProductID, tblProduct.ProductDescription, tblProduct.ProductFrozen, tblBinDetails.BinDetailsBoatWeight, 
                        tblBinDetails.BinDetailsBoatCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, tblBin.BinMix, tblBin.BoxSerialNo, 
                        tblBinDetails.BinDetailsBoatID, tblBoat.BoatName, tblBin.BinSplit, tblBin.BinDate, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, tblBin.BinSheetID
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblDestination 
                        INNER JOIN (tblBoat 
                        INNER JOIN ((tblSheets 
                        INNER JOIN tblBin 
                        ON tblSheets.SheetID = tblBin.BinSheetID) 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblBoat.BoatID = tblBinDetails.BinDetailsBoatID) 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        WHERE (((tblDestination.DestinationLocal)=0)) " & strHaving & "ORDER BY tblBin.BinID, tblSheets.SheetID, tblSheets.SheetDate, tblBin.BinDestinationID;"

            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        GetDPISheets = New DataTable
                        sqlDa.Fill(GetDPISheets)
                    End Using
                End Using

                sqlConn.Close()
            End Using

        Catch exException As Exception
            Throw New ApplicationException("clsDbtblDestination.GetSheets: Error retrieving data from table ""tblSheets"": " & exException.Message, exException)
        End Try

    End Function
#End Region

End Class
