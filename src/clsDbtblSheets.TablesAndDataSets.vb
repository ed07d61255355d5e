Option Strict On
Option Explicit On
Imports System.Data.SqlClient ' Add Import to System.Data.SqlClient.

Partial Friend NotInheritable Class clsDbtblSheets
#Region "Methods"

    ''' <summary>
    ''' Returns every sheet, sorted by strOrderBy, which is placed after ORDER BY exactly as given.
    ''' An empty string leaves a bare ORDER BY that SQL Server rejects, and that failure reaches the
    ''' caller as the ApplicationException below.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data table, based on the data adapter.
                        Dim dtblData As New clsDttblSheets
                        ' Returning from inside the Using blocks disposes the adapter, the command
                        ' and the connection on the way out, and disposing the connection closes
                        ' it. Fill leaves the connection open because it found it open.
                        adp.Fill(dtblData)

                        ' Return the data table.
                        Return dtblData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged instead of wrapped, so an aborting thread
            ' keeps its own exception type and is not reported as a data error.
            Throw
        Catch ex As Exception
            ' The original exception stays as InnerException, so a SqlException's number and
            ' details remain available. Its message is also appended after the table name for
            ' display.
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataTable: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As clsDttblSheets

        ' The passed SqlParameter objects are attached to this command's collection itself. A
        ' parameter that already belongs to another command's collection is rejected, so callers
        ' should build new parameters for each call rather than reuse the ones from an earlier
        ' call.
        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' This check runs inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException below. The table prefix from that wrapper comes before
                    ' this message. Nothing has touched the database yet at this point.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the column and its paramter to the generic list.
                aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data table, based on the data adapter.
                        Dim dtblData As New clsDttblSheets
                        ' One row is added per matching record. When nothing matches, the table
                        ' comes back empty rather than causing an error.
                        adp.Fill(dtblData)

                        ' Return the data table.
                        Return dtblData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataTable: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same filtering rules as GetDataTable(ParamArray), with strOrderBy appended after the WHERE
    ''' clause. The ORDER BY must come last, because SQL Server does not accept WHERE after it. With
    ''' no parameters, every row is returned sorted.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDttblSheets

        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the column and its paramter to the generic list.
                aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Add a ORDER BY clause to the basic SQL SELECT statement.
            strSQL &= " ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data table, based on the data adapter.
                        Dim dtblData As New clsDttblSheets
                        ' Sorted rows are added in the order SQL Server returns them. An empty
                        ' result is not an error.
                        adp.Fill(dtblData)

                        ' Return the data table.
                        Return dtblData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataTable: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As clsDttblSheets

        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try like the other checks, so it arrives wrapped. A name
                    ' such as "SheetDate" without "@" is refused before any SQL runs.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Check if the value of the parameter is a string.
                If TypeOf spParameter.Value Is String Then

                    ' Add the column and its paramter to the generic list
                    ' using LIKE instead of = for string columns.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else

                    ' Add the column and its paramter to the generic list.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

                End If

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data table, based on the data adapter.
                        Dim dtblData As New clsDttblSheets
                        ' Wildcard matches are added as rows, and a pattern that matches nothing
                        ' leaves the table empty.
                        adp.Fill(dtblData)

                        ' Return the data table.
                        Return dtblData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataTable: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE rule of GetDataTableLike with sorting. String values use LIKE and other
    ''' values use =, all joined with AND. strOrderBy is appended last, after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDttblSheets

        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Check if the value of the parameter is a string.
                If TypeOf spParameter.Value Is String Then

                    ' Add the column and its paramter to the generic list
                    ' using LIKE instead of = for string columns.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else

                    ' Add the column and its paramter to the generic list.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

                End If

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Add a ORDER BY clause to the basic SQL SELECT statement.
            strSQL &= " ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data table, based on the data adapter.
                        Dim dtblData As New clsDttblSheets
                        ' Rows arrive already sorted, and an empty match gives an empty table.
                        adp.Fill(dtblData)

                        ' Return the data table.
                        Return dtblData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataTable: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose SheetID equals intSheetID, and an ID that is not found gives an empty
    ''' table. AddWithValue with an Integer sends the parameter as int, matching an integer SheetID
    ''' column without a conversion.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal intSheetID As Integer) As clsDttblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters to the command object.
                    cmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data table, based on the data adapter.
                        Dim dtblData As New clsDttblSheets
                        ' A missing SheetID gives an empty table here rather than an exception.
                        adp.Fill(dtblData)

                        ' Return the data table.
                        Return dtblData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataTable: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same filter as GetDataTable(intSheetID), followed by strOrderBy. The sort only orders rows
    ''' that already share the requested SheetID.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal intSheetID As Integer) As clsDttblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters to the command object.
                    cmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data table, based on the data adapter.
                        Dim dtblData As New clsDttblSheets
                        adp.Fill(dtblData)

                        ' Return the data table.
                        Return dtblData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataTable: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every sheet inside a clsDstblSheets data set. The rows go into its table named
    ''' "tblSheets", and Fill creates that table if the data set holds none by that name.
    ''' </summary>
    Friend Shared Function GetDataSet() As clsDstblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        ' Callers read this table by the same name, so both places must be changed
                        ' together.
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every sheet in the data set, sorted by strOrderBy. An empty strOrderBy fails in the
    ''' same way as in GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Data set counterpart of GetDataTable(ParamArray), with the same rules. Each name must be "@"
    ''' plus the column name, conditions are joined with AND, and no parameters means all rows.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As clsDstblSheets

        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the column and its paramter to the generic list.
                aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        ' Matching rows go into the "tblSheets" table of the data set.
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Data set counterpart of GetDataTableSort(strOrderBy, ParamArray). The WHERE clause is built
    ''' first and ORDER BY is appended after it.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDstblSheets

        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the column and its paramter to the generic list.
                aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Add a ORDER BY clause to the basic SQL SELECT statement.
            strSQL &= " ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        ' Sorted matching rows go into the "tblSheets" table of the data set.
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Data set counterpart of GetDataTableLike. String values use LIKE with caller-supplied
    ''' wildcards, and every other value uses =.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As clsDstblSheets

        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Check if the value of the parameter is a string.
                If TypeOf spParameter.Value Is String Then

                    ' Add the column and its paramter to the generic list
                    ' using LIKE instead of = for string columns.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else

                    ' Add the column and its paramter to the generic list.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

                End If

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        ' Wildcard matches go into the "tblSheets" table of the data set.
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Data set counterpart of GetDataTableLikeSort. It applies the LIKE rule for strings and then
    ''' appends strOrderBy after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDstblSheets

        Try

            ' Create a generic list.
            Dim aspColumns As New List(Of String)

            ' Build the basic SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Loop through the collection of parameters.
            For Each spParameter As SqlParameter In aspParams

                ' Check if the parameter doesn't start with an @ sign and throw an exception.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Check if the value of the parameter is a string.
                If TypeOf spParameter.Value Is String Then

                    ' Add the column and its paramter to the generic list
                    ' using LIKE instead of = for string columns.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else

                    ' Add the column and its paramter to the generic list.
                    aspColumns.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

                End If

            Next

            ' Check if the generic list has something in it.
            If aspColumns.Count > 0 Then

                ' Add a WHERE clause to the basic SQL SELECT statement.
                strSQL &= " WHERE " & String.Join(" AND ", aspColumns.ToArray())

            End If

            ' Add a ORDER BY clause to the basic SQL SELECT statement.
            strSQL &= " ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters of the ParamArray that was passed in to
                    ' the command object.
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        ' Sorted wildcard matches go into the "tblSheets" table of the data set.
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the sheet with this SheetID in the data set's "tblSheets" table. A missing ID leaves
    ''' that table with no rows.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal intSheetID As Integer) As clsDstblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters to the command object.
                    cmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Data set counterpart of GetDataTableSort(strOrderBy, intSheetID). The sort applies only
    ''' within rows that share the requested SheetID.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intSheetID As Integer) As clsDstblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID ORDER BY " & strOrderBy

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters to the command object.
                    cmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetDataSet: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same query and fills the same table as GetDataSet(intSheetID). Only the method name
    ''' in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal intSheetID As Integer) As clsDstblSheets

        Try

            ' Build the SQL SELECT statement.
            Dim strSQL As String = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"

            ' Create a new connection using a connection string from the mdlDeclaration module
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' Open the connection.
                cnConnection.Open()

                ' Create a new command using the SELECT statement and the connection.
                Using cmdCommand As New SqlCommand(strSQL, cnConnection)

                    ' Add the parameters to the command object.
                    cmdCommand.Parameters.AddWithValue("@SheetID", intSheetID)

                    ' Create a new data adapter based on the command object.
                    Using adp As New SqlDataAdapter(cmdCommand)

                        ' Create and fill the data set, based on the data adapter.
                        Dim dsData As New clsDstblSheets
                        ' The returned data set holds at most the rows with the requested SheetID,
                        ' in its "tblSheets" table.
                        adp.Fill(dsData, "tblSheets")

                        ' Return the data set.
                        Return dsData

                    End Using

                End Using

                ' Close the connection.
                cnConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown unwrapped so the thread abort keeps its own exception type.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDbtblSheets.GetRecord: Error retrieving data from table """ & _
                    "tblSheets" & _
                    """: " & ex.Message, ex)
        End Try

    End Function

#End Region ' Methods

End Class
