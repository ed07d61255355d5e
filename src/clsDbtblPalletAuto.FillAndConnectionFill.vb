Option Explicit On 
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletAuto

#Region "Fill Dataset"

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	Fill
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto, selecting records based on
    '!                   the given WHERE clause and parameters.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!					aspParams() - array of SqlParameters to extend WHERE
    '!							clause, if any
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal ParamArray aspParams() As SqlParameter)

        ' Builds an equality filter from the parameter names, runs it on a new connection and
        ' loads the rows into the dsDataSet table tblPalletAuto. With no parameters, no WHERE is
        ' added and every row is returned.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            For Each spParam In aspParams
                ' The name check runs before any SQL is sent, so one bad name stops the whole
                ' call. The ApplicationException raised here is caught below and wrapped again
                ' with the retrieval message.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' Each parameter name without its @ becomes the column name, so
                ' "@fldPalletAutoSpeciesID" gives "[fldPalletAutoSpeciesID] =
                ' @fldPalletAutoSpeciesID". The name must match a column of tblPalletAuto exactly.
                ' Trim strips @ from both ends, not only the front. Two parameters are joined with
                ' AND: "[fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID AND
                ' [fldPalletAutoCompleted] = @fldPalletAutoCompleted".
                lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                    "] = " + spParam.ParameterName)
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            ' The connection is opened here, before Fill, so the adapter leaves it open. The Using
            ' block closes it even when Fill throws.
            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                    ' The objects that built the WHERE text are the ones attached here, so the
                    ' names in the SQL and in the collection always agree. A SqlParameter can
                    ' belong to only one SqlParameterCollection, so the objects passed in must not
                    ' already be attached to another command.
                    scCommand.Parameters.AddRange(aspParams)
                    ' Fill adds rows to any existing tblPalletAuto table in the dataset rather
                    ' than replacing it. Without a primary key on that table, a second call on the
                    ' same dataset duplicates the rows. With a key, matching rows are refreshed.
                    Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        ' We only need to set the table mapping here, 
                        ' no need to set field mappings
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so the general handler below does not
            ' wrap it in an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure reaches the caller as an ApplicationException with the original
            ' as InnerException. This includes the missing @ check, a Nothing entry in aspParams
            ' and SQL errors from the server.
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'Fill

    ''' <summary>
    ''' Same filter as Fill, with strOrderBy appended as an ORDER BY clause.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, _
             ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                    "] = " + spParam.ParameterName)
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            ' The ORDER BY goes after the WHERE clause, as SQL requires. strOrderBy is used as raw
            ' SQL text, for example "[fldPalletAutoMinSize], [fldPalletAutoMaxSize] DESC". An
            ' empty or Nothing value leaves a bare ORDER BY that the server rejects, and the
            ' caller gets the wrapped ApplicationException.
            strSQL += " ORDER BY " + strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        ' We only need to set the table mapping here, 
                        ' no need to set field mappings
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillSort

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	FillLike
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto, selecting records based on
    '!                   the given WHERE clause and parameters.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!					aspParams() - array of SqlParameters to extend WHERE
    '!							clause, if any
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Overloads Shared Sub FillLike(ByVal dsDataSet As System.Data.DataSet, ByVal ParamArray aspParams() As SqlParameter)

        ' Like Fill, but parameters whose value is a String are matched with LIKE.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            ' NOTE: strings use LIKE, other data types are exact matches
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' Only a value that is a .NET String gets LIKE; numbers, booleans and DBNull use
                ' =. The caller must put any % or _ wildcards into the value itself. "A%" matches
                ' values starting with A, while a value without wildcards behaves as an exact
                ' match.
                If TypeOf (spParam.Value) Is String Then
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                         "] LIKE " + spParam.ParameterName)
                Else
                    ' A DBNull value lands here, and = NULL matches no row under the default
                    ' ANSI_NULLS setting.
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                         "] = " + spParam.ParameterName)
                End If
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillLike

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	FillLikeSort
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto, selecting records based on
    '!                   the given WHERE clause and parameters.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!					aspParams() - array of SqlParameters to extend WHERE
    '!							clause, if any
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, _
             ByVal ParamArray aspParams() As SqlParameter)

        ' Combines the LIKE filter of FillLike with the ORDER BY of FillSort. The WHERE text must
        ' be complete before ORDER BY is appended.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            ' NOTE: strings use LIKE, other data types are exact matches
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                         "] LIKE " + spParam.ParameterName)
                Else
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                         "] = " + spParam.ParameterName)
                End If
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            ' strOrderBy follows the same rules as in FillSort: a column list with optional ASC or
            ' DESC, never empty.
            strSQL += " ORDER BY " + strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillLikeSort

#End Region


#Region "Fill Dataset with Connection Passed In"

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	Fill
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlConnection)

        ' Uses the caller's connection and never opens, closes or disposes it. If the connection
        ' is closed, Fill opens it for this query and closes it again, so its state is the same
        ' afterwards.
        Try
            Dim strSQL As String
            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' No WHERE clause, so every row of the table is loaded. No transaction is set on this
            ' command, so it fails if scConnection has a local transaction open; the transaction
            ' overloads cover that case.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'Fill

    ''' <summary>
    ''' Unfiltered query with strOrderBy appended straight after FROM. The same ORDER BY text rules
    ''' apply as in the other sort overloads.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)

        Try
            Dim strSQL As String
            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]" +
            " ORDER BY " + strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillSort

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	Fill
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto, selecting records based on
    '!                   the given WHERE clause and parameters.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!					scConnection - SqlConnection object
    '!					aspParams() - array of SqlParameters to extend WHERE
    '!							clause, if any
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, _
             ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' Caller's connection with the equality filter. A call with no parameters resolves to the
        ' two-argument Fill above, which gives the same unfiltered result.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                    "] = " + spParam.ParameterName)
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            ' The connection is not in a Using block, so it stays with the caller after the
            ' command and adapter are disposed.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'Fill

    ''' <summary>
    ''' Caller's connection, equality filter and ORDER BY. The parameters come after scConnection,
    ''' so strOrderBy must be passed before it.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, _
         ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
         ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                    "] = " + spParam.ParameterName)
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            ' Appended after the WHERE clause; an empty strOrderBy makes the server reject the
            ' query.
            strSQL += " ORDER BY " + strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillSort

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	FillLike
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto, selecting records based on
    '!                   the given WHERE clause and parameters.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!					scConnection - SqlConnection object
    '!					aspParams() - array of SqlParameters to extend WHERE
    '!							clause, if any
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Overloads Shared Sub FillLike(ByVal dsDataSet As System.Data.DataSet, _
             ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' Caller's connection with the LIKE filter for String values and = for everything else.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            ' NOTE: strings use LIKE, other data types are exact matches
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' String values must carry their own wildcards. A DBNull value takes the = branch
                ' and matches no row.
                If TypeOf (spParam.Value) Is String Then
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                        "] LIKE " + spParam.ParameterName)
                Else
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                        "] = " + spParam.ParameterName)
                End If
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillLike

    ''' <summary>
    ''' Caller's connection, LIKE filter and ORDER BY, in that order in the SQL text.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As System.Data.DataSet, _
         ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
         ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            ' NOTE: strings use LIKE, other data types are exact matches
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                        "] LIKE " + spParam.ParameterName)
                Else
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                        "] = " + spParam.ParameterName)
                End If
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            strSQL += " ORDER BY " + strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillLikeSort

#End Region


#Region "Fill Dataset with Connection and Transaction Passed In"

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	Fill
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!                   scConnection - SqlConnection object
    '!                   stTransaction - SqlTransaction object
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, _
         ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        ' For use while scConnection has a local transaction open. SqlClient requires every
        ' command on that connection to carry the transaction, so stTransaction must be the one
        ' begun on scConnection.
        Try
            Dim strSQL As String
            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' The query runs inside stTransaction, so it sees that transaction's uncommitted
            ' changes. Committing or rolling back remains the caller's job.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'Fill
    ''' <summary>
    ''' Unfiltered, sorted query run inside the caller's transaction. strOrderBy follows the same
    ''' rules as the other sort overloads.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, _
      ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction)

        Try
            Dim strSQL As String
            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]" +
            " ORDER BY " + strOrderBy

            ' The transaction is bound here. Leaving it out would make SqlClient reject the
            ' command while the transaction is pending.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillSort

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	Fill
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto, selecting records based on
    '!                   the given WHERE clause and parameters.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!                   scConnection - SqlConnection object
    '!                   stTransaction - SqlTransaction object
    '!					aspParams() - array of SqlParameters to extend WHERE
    '!							clause, if any
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter)

        ' Equality filter run inside the caller's transaction. The ParamArray comes last, so
        ' stTransaction is always given explicitly, even as Nothing.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                    "] = " + spParam.ParameterName)
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            ' Parameters are attached to a command already bound to stTransaction. A parameter
            ' object already held by another command's collection cannot be attached here.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'Fill
    ''' <summary>
    ''' Equality filter and ORDER BY inside the caller's transaction. An empty parameter list gives
    ''' a sorted read of the whole table.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, _
        ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                    "] = " + spParam.ParameterName)
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            ' ORDER BY comes after the WHERE text. An empty strOrderBy fails on the server and
            ' surfaces as the wrapped ApplicationException.
            strSQL += " ORDER BY " + strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    ' We only need to set the table mapping here, 
                    ' no need to set field mappings
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillSort

    '! -----------------------------------------------------------------------------
    '! Procedure Name:	FillLike
    '! 
    '! Description:	    Fill the specified dataset, creating a new data table 
    '! 					called tblPalletAuto, selecting records based on
    '!                   the given WHERE clause and parameters.
    '!
    '! Parameters:		dsDataSet - DataSet to create/append table tblPalletAuto
    '!                   scConnection - SqlConnection object
    '!                   stTransaction - SqlTransaction object
    '!					aspParams() - array of SqlParameters to extend WHERE
    '!							clause, if any
    '!
    '! Returns:         None
    '! -----------------------------------------------------------------------------
    Friend Overloads Shared Sub FillLike(ByVal dsDataSet As System.Data.DataSet, _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter)

        ' LIKE filter for String values inside the caller's transaction. The connection and
        ' transaction stay with the caller.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' List to store each part of the WHERE clause (if any)
            Dim lsWhereParts As New List(Of String)

            ' Common part of query and command
            strSQL = "SELECT " +
                        "[fldPalletAutoQTY], " +
                        "[fldPalletAutoMinSize], " +
                        "[fldPalletAutoMaxSize], " +
                        "[fldPalletAutoSpeciesID], " +
                        "[fldPalletAutoCompleted] " +
                  "FROM [tblPalletAuto]"

            ' Add to WHERE clause (if any)
            ' NOTE: strings use LIKE, other data types are exact matches
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' String values use LIKE with caller-supplied wildcards. Other values, including
                ' DBNull, use =.
                If TypeOf (spParam.Value) Is String Then
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                        "] LIKE " + spParam.ParameterName)
                Else
                    lsWhereParts.Add("[" + spParam.ParameterName.Trim(New Char() {"@"c}) + _
                        "] = " + spParam.ParameterName)
                End If
            Next

            ' Finish the WHERE clause (if any)             
            If lsWhereParts.Count > 0 Then strSQL += " WHERE " + _
                Join(lsWhereParts.ToArray, " AND ")

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletAuto")
                End Using
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
              "clsDbtblPalletAuto.Fill: " + _
               "Error retrieving data from table ""tblPalletAuto"": " + ex.Message, ex)
        End Try

    End Sub 'FillLike

#End Region

End Class
