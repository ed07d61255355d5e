Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblAbsent

#Region " Fill Overloads - Return All Rows (SQL statement only) "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' clsDbtblAbsent.Fill(myDataSet)</code></para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim strSelectCmd As String

            strSelectCmd = strSQL + " ORDER BY " + strOrderBy

            Using cnADONetConnection As New SqlConnection(g_strConnectionString)
                cnADONetConnection.Open()
                Using cmSelect As New SqlCommand(strSelectCmd, cnADONetConnection)
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        daAdapter.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnADONetConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

#Region " Fill Overloads - Return All Rows (conditional statement parameters) "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' clsDbtblAbsent.Fill(myDataSet)</code></para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            Using cnADONetConnection As New SqlConnection(g_strConnectionString)
                cnADONetConnection.Open()
                Using cmSelect As New SqlCommand(strSelectCmd, cnADONetConnection)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        daAdapter.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnADONetConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="aspParams">Parameter array that specifies the conditional statement's columns and values.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' clsDbtblAbsent.Fill(myDataSet)</code></para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            strSelectCmd = strSelectCmd + " ORDER BY " + strOrderBy
            Using cnADONetConnection As New SqlConnection(g_strConnectionString)
                cnADONetConnection.Open()
                Using cmSelect As New SqlCommand(strSelectCmd, cnADONetConnection)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        daAdapter.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnADONetConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

#Region " Fill Overloads - Return All Rows, LIKE Match (conditional statement parameters) "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' clsDbtblAbsent.Fill(myDataSet)</code></para>
    ''' </remarks>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                If TypeOf (spParam.Value) Is String Then
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            Using cnADONetConnection As New SqlConnection(g_strConnectionString)
                cnADONetConnection.Open()
                Using cmSelect As New SqlCommand(strSelectCmd, cnADONetConnection)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        daAdapter.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnADONetConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="aspParams">Parameter array that specifies the conditional statement's columns and values.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' clsDbtblAbsent.Fill(myDataSet)</code></para>
    ''' </remarks>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                If TypeOf (spParam.Value) Is String Then
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            strSelectCmd = strSelectCmd + " ORDER BY " + strOrderBy
            Using cnADONetConnection As New SqlConnection(g_strConnectionString)
                cnADONetConnection.Open()
                Using cmSelect As New SqlCommand(strSelectCmd, cnADONetConnection)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        daAdapter.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnADONetConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

#Region " Fill Overloads - Return One Row "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="intAbsentID">Absent ID.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' clsDbtblAbsent.Fill(myDataSet)</code></para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intAbsentID As Integer)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Using cnADONetConnection As New SqlConnection(g_strConnectionString)
                cnADONetConnection.Open()
                Using cmSelect As New SqlCommand(strSQL, cnADONetConnection)
                    cmSelect.Parameters.AddWithValue("@AbsentID", intAbsentID)
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        daAdapter.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnADONetConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="intAbsentID">Absent ID.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' clsDbtblAbsent.Fill(myDataSet)</code></para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intAbsentID As Integer)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Dim strSelectCmd As String

            strSelectCmd = strSQL + " ORDER BY " + strOrderBy
            Using cnADONetConnection As New SqlConnection(g_strConnectionString)
                cnADONetConnection.Open()
                Using cmSelect As New SqlCommand(strSelectCmd, cnADONetConnection)
                    cmSelect.Parameters.AddWithValue("@AbsentID", intAbsentID)
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        daAdapter.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnADONetConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

#Region " Fill Overloads - Return All Rows (SqlConnection parameter) "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Using cmSelect As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim strSelectCmd As String

            strSelectCmd = strSQL + " ORDER BY " + strOrderBy
            Using cmSelect As New SqlCommand(strSelectCmd, scConnection)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="aspParams">Parameter array that specifies the conditional statement's columns and values.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            Using cmSelect As New SqlCommand(strSelectCmd, scConnection)
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="aspParams">Parameter array that specifies the conditional statement's columns and values.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            strSelectCmd = strSelectCmd + " ORDER BY " + strOrderBy
            Using cmSelect As New SqlCommand(strSelectCmd, scConnection)
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

#Region " Fill Overloads - Return All Rows, LIKE Match (SqlConnection parameter) "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                If TypeOf (spParam.Value) Is String Then
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            Using cmSelect As New SqlCommand(strSelectCmd, scConnection)
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="aspParams">Parameter array that specifies the conditional statement's columns and values.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                If TypeOf (spParam.Value) Is String Then
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            strSelectCmd = strSelectCmd + " ORDER BY " + strOrderBy
            Using cmSelect As New SqlCommand(strSelectCmd, scConnection)
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

#Region " Fill Overloads - Return One Row (SqlConnection parameter) "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="intAbsentID">Absent ID.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal intAbsentID As Integer)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Using cmSelect As New SqlCommand(strSQL, scConnection)
                cmSelect.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="intAbsentID">Absent ID.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection)</code></para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intAbsentID As Integer)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Dim strSelectCmd As String

            strSelectCmd = strSQL + " ORDER BY " + strOrderBy
            Using cmSelect As New SqlCommand(strSelectCmd, scConnection)
                cmSelect.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

#Region " Fill Overloads - Return All Rows (SqlTransaction parameter) "

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="stTransaction">SqlTransaction object that represents a Transact-SQL transaction.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' Dim stTransaction As SqlTransaction
    ''' scConnection.Open()
    ''' stTransaction = scConnection.BeginTransaction()
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection, stTransaction)</code></para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="stTransaction">SqlTransaction object that represents a Transact-SQL transaction.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' Dim stTransaction As SqlTransaction
    ''' scConnection.Open()
    ''' stTransaction = scConnection.BeginTransaction()
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection, stTransaction)</code></para>
    ''' </remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim strSelectCmd As String

            strSelectCmd = strSQL + " ORDER BY " + strOrderBy
            Using cmSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Populates the DataSet with data from the data source.
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to contain the Absent table.</param>
    ''' <param name="scConnection">SqlConnection object that connects to the data source.</param>
    ''' <param name="stTransaction">SqlTransaction object that represents a Transact-SQL transaction.</param>
    ''' <param name="aspParams">Parameter array that specifies the conditional statement's columns and values.</param>
    ''' <remarks>
    ''' <para><u>Sample code to call this method:</u></para>
    ''' <para><code>Dim myDataSet As New DataSet()
    ''' Dim scConnection As New SqlConnection(strConnectionString)
    ''' Dim stTransaction As SqlTransaction
    ''' scConnection.Open()
    ''' stTransaction = scConnection.BeginTransaction()
    ''' clsDbtblAbsent.Fill(myDataSet, scConnection, stTransaction)</code></para>
    ''' </remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray ByVal aspParams() As SqlParameter)
        Try
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] FROM [tblAbsent]"
            Dim lsCondColumns As New List(Of String)
            Dim strSelectCmd As String
            Dim spParam As SqlParameter

            strSelectCmd = strSQL
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                lsCondColumns.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
            Next

            If lsCondColumns.Count > 0 Then
                strSelectCmd = strSelectCmd + " WHERE " + Join(lsCondColumns.ToArray, " AND ")
            End If

            Using cmSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    daAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " + myException.Message, myException)
        End Try
    End Sub

#End Region

End Class
