Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDbtblLocalConfig

#Region "GetDataSet Methods"

'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblLocalConfig

        ' SafeOrderBy runs inside the Try, so a rejected sort order reaches the caller wrapped
        ' like a database error.
        Try
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig] ORDER BY " + SafeOrderBy(strOrderBy)

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    'Load current DataSet with current data
                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    ' Fill uses the caller's connection as it is. A closed connection is opened
                    ' for the fill and closed again, and an open one is left open. If the
                    ' connection has a pending local transaction, stTransaction must be that
                    ' transaction, or SqlClient refuses to run the command.
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    ' Leaving through the Using blocks disposes the command and adapter, not the
                    ' returned dataset.
                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not wrapped in ApplicationException
            ' like other errors.
            Throw

        Catch exRead As Exception
            ' Every other failure, including an invalid sort order or parameter name raised inside
            ' this Try, is rethrown as ApplicationException with the original as InnerException.
            ' All GetDataSet overloads share this prefix, so the message alone does not show which
            ' one failed.
            Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function


'	Return a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            ' Every parameter becomes both a WHERE condition and an entry in the command's
            ' collection. A SqlParameter can belong to only one collection at a time, so callers
            ' need new SqlParameter objects for each call; ones already added to an earlier
            ' command are refused.
            For Each spParam As SqlParameter In aspParams
                ' This throw sits inside the Try, so the caller receives it wrapped in the outer
                ' ApplicationException below, with this one as InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                Else
                    ' The column name comes from the parameter name, so "@LocalConfigKey" becomes
                    ' "[LocalConfigKey] = @LocalConfigKey". The name without "@" must be a column
                    ' of tblLocalConfig, or the server rejects the query and the error arrives
                    ' wrapped below. Trim also removes a trailing "@".
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            ' With no parameters no WHERE is added and every row is returned. Conditions are
            ' joined with AND, so each extra parameter narrows the result.
            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Load sqlParams to the DB
                scCommand.Parameters.AddRange(aspParams)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function


'	Return a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

        ' This overload combines the equality filter with the sort order. An empty parameter list
        ' gives a sorted list of every row.
        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            ' ORDER BY must come after WHERE, so it is appended only once the filter is complete.
            strSQL = strSQL + " ORDER BY " + SafeOrderBy(strOrderBy)

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Load sqlParams to the DB
                scCommand.Parameters.AddRange(aspParams)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function


'	Return a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig - use LIKE for String type
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' Only values whose runtime type is String use LIKE, so "%" and "_" inside
                    ' them act as wildcards: "Printer%" matches both "PrinterName" and
                    ' "PrinterPort". Values of any other type, including DBNull, take the "="
                    ' branch below.
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    ' A DBNull value compared with "=" matches no row under the default ANSI_NULLS
                    ' setting.
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Load sqlParams to the DB
                scCommand.Parameters.AddRange(aspParams)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function


'	Return a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig - use LIKE for String type
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

        ' String parameters become LIKE patterns here and the others use equality. The sort order
        ' is added last.
        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            strSQL = strSQL + " ORDER BY " + SafeOrderBy(strOrderBy)

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Load sqlParams to the DB
                scCommand.Parameters.AddRange(aspParams)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.GetDataSet: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function

#End Region

#Region "GetRecord Methods"

'	Return a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblLocalConfig

        ' With no filter this returns every row of tblLocalConfig, not a single record.
        Try
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            ' The GetRecord prefix is shared by all GetRecord overloads.
            Throw New ApplicationException("clsDbtblLocalConfig.GetRecord: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function


'	Return a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

        ' Unlike the overload above, this one filters by equality on each parameter. It can still
        ' return many rows if the parameters do not identify a single one.
        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Load sqlParams to the DB
                scCommand.Parameters.AddRange(aspParams)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.GetRecord: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function


'	Return a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig - use LIKE for String type
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblLocalConfig

        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            'Create SqlCommand
            Using scCommand As SqlCommand = New SqlCommand(strSQL, _
                scConnection, stTransaction)

                'Load sqlParams to the DB
                scCommand.Parameters.AddRange(aspParams)

                'Create SqlDataAdapter
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)

                    Dim dsDataSet As clsDstblLocalConfig = New clsDstblLocalConfig()
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    Return dsDataSet

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.GetRecord: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Function

#End Region

#Region "Fill Methods"

'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)

        ' Fill appends to the table "tblLocalConfig" in the given dataset and creates it if it is
        ' missing. Filling the same dataset twice adds the rows again unless that table has a
        ' primary key, in which case rows with matching keys are refreshed instead.
        Try
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            'Create a Connection
            Using scConnection As SqlConnection = New SqlConnection( _
                g_strConnectionString)

                ' This connection is built from g_strConnectionString and owned here, so it never
                ' takes part in a caller's transaction. The overloads that accept a connection
                ' serve that case.
                scConnection.Open()

                'Create a Command object
                Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                    'Create a DataAdapter
                    Using sdaDataAdapter As SqlDataAdapter = _
                        New SqlDataAdapter(scCommand)

                        'Execute the command
                        sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    End Using

                End Using

                ' Close returns the connection to the pool before the Using ends; disposing it at
                ' End Using would close it as well.
                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub


'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)

        ' The sort order is checked before any connection is opened, so an invalid order fails
        ' without touching the database.
        Try
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig] ORDER BY " + SafeOrderBy(strOrderBy)

            'Create a Connection
            Using scConnection As SqlConnection = New SqlConnection( _
                g_strConnectionString)

                scConnection.Open()

                'Create a Command object
                Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                    'Create a DataAdapter
                    Using sdaDataAdapter As SqlDataAdapter = _
                        New SqlDataAdapter(scCommand)

                        'Execute the command
                        sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub


'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        ' Any DataSet is accepted, not only clsDstblLocalConfig. The rows always go to the table
        ' named "tblLocalConfig" within it.
        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            'Create a Connection
            Using scConnection As SqlConnection = New SqlConnection( _
                g_strConnectionString)

                scConnection.Open()

                'Create a Command object
                Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                    'Load sqlParams to the DB
                    scCommand.Parameters.AddRange(aspParams)

                    'Create a DataAdapter
                    Using sdaDataAdapter As SqlDataAdapter = _
                        New SqlDataAdapter(scCommand)

                        'Execute the command
                        sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub


'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            strSQL = strSQL + " ORDER BY " + SafeOrderBy(strOrderBy)

            'Create a Connection
            Using scConnection As SqlConnection = New SqlConnection( _
                g_strConnectionString)

                scConnection.Open()

                'Create a Command object
                Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                    'Load sqlParams to the DB
                    scCommand.Parameters.AddRange(aspParams)

                    'Create a DataAdapter
                    Using sdaDataAdapter As SqlDataAdapter = _
                        New SqlDataAdapter(scCommand)

                        'Execute the command
                        sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub


'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig - use LIKE for String type
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            'Create a Connection
            Using scConnection As SqlConnection = New SqlConnection( _
                g_strConnectionString)

                scConnection.Open()

                'Create a Command object
                Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                    'Load sqlParams to the DB
                    scCommand.Parameters.AddRange(aspParams)

                    'Create a DataAdapter
                    Using sdaDataAdapter As SqlDataAdapter = _
                        New SqlDataAdapter(scCommand)

                        'Execute the command
                        sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub


'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig - use LIKE for String type
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim aslSQLParts As List(Of String) = New List(Of String)()
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] LIKE " + spParam.ParameterName)
                Else
                    aslSQLParts.Add("[" + spParam.ParameterName.Trim("@") + "] = " + spParam.ParameterName)
                End If
            Next

            If (aslSQLParts.Count > 0) Then
                strSQL = strSQL + " WHERE " + Join(aslSQLParts.ToArray, " AND ")
            End If

            strSQL = strSQL + " ORDER BY " + SafeOrderBy(strOrderBy)

            'Create a Connection
            Using scConnection As SqlConnection = New SqlConnection( _
                g_strConnectionString)

                scConnection.Open()

                'Create a Command object
                Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                    'Load sqlParams to the DB
                    scCommand.Parameters.AddRange(aspParams)

                    'Create a DataAdapter
                    Using sdaDataAdapter As SqlDataAdapter = _
                        New SqlDataAdapter(scCommand)

                        'Execute the command
                        sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub


'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)

        ' No transaction is passed here, so the connection must not have a pending local
        ' transaction, or SqlClient refuses to run the command. A closed connection is opened and
        ' closed again by Fill.
        Try
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig]"

            'Create a Command object
            Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                'Create a DataAdapter
                Using sdaDataAdapter As SqlDataAdapter = _
                    New SqlDataAdapter(scCommand)

                    'Execute the command
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub


'	Fill a clsDstblLocalConfig instance with data from the data source
'	using the following column list:
'		LocalConfigID,LocalConfigMachine,LocalConfigKey,LocalConfigValue
'	from the table tblLocalConfig
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)

        ' As with the overload above, the connection must have no pending local transaction, and
        ' the sort order is checked before the query runs.
        Try
            'Initialize SQL statement string
            Dim strSQL As String = "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], [LocalConfigValue] FROM [tblLocalConfig] ORDER BY " + SafeOrderBy(strOrderBy)

            'Create a Command object
            Using scCommand As SqlCommand = New SqlCommand( _
                    strSQL, scConnection)

                'Create a DataAdapter
                Using sdaDataAdapter As SqlDataAdapter = _
                    New SqlDataAdapter(scCommand)

                    'Execute the command
                    sdaDataAdapter.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch exRead As Exception
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: " + _
                "Error retrieving data from table ""tblLocalConfig"": " + _
                exRead.Message, exRead)
        End Try

    End Sub

#End Region

'	Accept only column names of tblLocalConfig, optionally with ASC or DESC,
'	as the sort order
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' Each sort item must be one of the four columns, optionally bracketed and optionally
        ' prefixed with the table name, then optionally ASC or DESC. For example, "LocalConfigKey
        ' DESC, [tblLocalConfig].[LocalConfigID]" passes, while "LocalConfigKey DESC;" or
        ' "LEN(LocalConfigKey)" does not. Only these shapes ever reach the ORDER BY text.
        Dim strColumn As String = "(\[?tblLocalConfig\]?\.)?\[?(LocalConfigID|LocalConfigMachine|LocalConfigKey|LocalConfigValue)\]?(\s+(ASC|DESC))?"
        ' The pattern must cover the whole string, with items separated by commas. Nothing, an
        ' empty string and a blank string all throw, so every Sort overload needs at least one
        ' column. IgnoreCase lets "localconfigkey asc" through as well.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*" + strColumn + "(\s*,\s*" + strColumn + ")*\s*$", RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort order: " + strOrderBy)
        End If
        ' The input comes back exactly as given, not rebuilt, so the caller's casing and spacing
        ' appear in the SQL. Appending it to the SQL text relies entirely on the pattern above
        ' rejecting anything that is not a listed column or keyword.
        Return strOrderBy
    End Function

End Class
