Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletReport

#Region " Methods "

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataTable from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataTable that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletReport

        ' This builds the fixed column list from [tblPalletReport], plus one "[column] = @column"
        ' test per parameter, joined with AND. Each parameter name must be "@" followed by a
        ' column of the table. Calling with no parameters returns every row, while passing Nothing
        ' for the array fails in the loop below and is wrapped by the Catch.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                ' Without the leading "@", the text after "=" would be read as a column name
                ' rather than a parameter, so such names are refused before any SQL is sent.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' The parameter name doubles as the column name: "@fldPalletReportSpeciesID" with
                ' value 3 gives "[fldPalletReportSpeciesID] = @fldPalletReportSpeciesID". The "@"
                ' is trimmed for the column but kept for the placeholder.
                liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next
            ' No WHERE is added without parameters, since a bare "WHERE" would be invalid SQL.
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened here, and Fill leaves a connection it did not open
                ' itself in the open state. The Using block still closes it when Fill or the
                ' command throws.
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    ' A SqlParameter can belong to only one command's collection, and adding one
                    ' still held by another command throws. Each call therefore needs fresh
                    ' parameter objects.
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataTable = New clsDttblPalletReport
                        ' The typed table is created just before Fill so it receives the rows. If
                        ' Fill throws, the Catch below raises instead, and no partly filled table
                        ' is returned.
                        adpt.Fill(GetDataTable)
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            ' Every other failure, including connection errors, bad parameter names and SQL
            ' errors, surfaces as an ApplicationException with the original exception as
            ' InnerException.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataTable from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataTable that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletReport

        ' This uses the same equality filter as GetDataTable, then adds ORDER BY after the WHERE
        ' clause, since T-SQL requires that order. An empty or Nothing strOrderBy is rejected
        ' rather than returning unsorted rows.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next
            ' The sort is appended after this, so the WHERE clause must be complete first.
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Append the order by statement
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    ' Fresh parameter objects are needed per call, as in GetDataTable.
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataTableSort = New clsDttblPalletReport
                        adpt.Fill(GetDataTableSort)
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataTable from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataTable that was filled.</returns>
    ''' <remarks>This method uses wildcards in the Where statement. This WILL fail if the database field references an integer column type.</remarks>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletReport

        ' String values are compared with LIKE, so the caller puts the wildcards in the value. For
        ' example, "AB%" matches values starting with AB, and a string with no % or _ matches only
        ' equal text. Non-string values use "=". Conditions are joined with AND, and no parameters
        ' means every row.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' The choice rests on the .NET type of Value, not on SqlDbType. A number held in a
                ' String gets LIKE, while numbers, dates and DBNull get "=".
                If TypeOf pParam.Value Is String Then
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataTableLike = New clsDttblPalletReport
                        adpt.Fill(GetDataTableLike)
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataTable from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataTable that was filled.</returns>
    ''' <remarks>This method uses wildcards in the Where statement. This WILL fail if the database field references an integer column type.</remarks>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletReport

        ' String values use LIKE and others use "=", as in GetDataTableLike, and rows are then
        ' sorted by the checked strOrderBy. The ORDER BY is appended only after the whole WHERE
        ' clause is built.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' The LIKE or "=" choice follows the .NET type of Value, as in GetDataTableLike.
                If TypeOf pParam.Value Is String Then
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Append the order by statement
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataTableLikeSort = New clsDttblPalletReport
                        adpt.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <returns>The DataSet that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataSet() As clsDstblPalletReport

        ' With no filter and no sort, every row of the table is returned.
        Try

            ' Variables
            Dim strSQL As String

            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataSet = New clsDstblPalletReport
                        ' Filling with a table name loads the rows into the data set's table of
                        ' that name, creating it if absent. Callers read the results from
                        ' Tables("tblPalletReport").
                        adpt.Fill(GetDataSet, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <returns>The DataSet that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblPalletReport

        ' There is no WHERE clause here, so ORDER BY follows FROM directly. An empty or Nothing
        ' strOrderBy is rejected.
        Try

            ' Variables
            Dim strSQL As String

            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]" & " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataSetSort = New clsDstblPalletReport
                        adpt.Fill(GetDataSetSort, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataSet that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport

        ' This is the equality filter of GetDataTable, with the rows loaded into the data set's
        ' "tblPalletReport" table. No parameters means every row.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)

            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataSet = New clsDstblPalletReport
                        adpt.Fill(GetDataSet, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataSet that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport

        ' This is the equality filter followed by the checked ORDER BY, loaded into the data set's
        ' "tblPalletReport" table.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Append the order by statement
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataSetSort = New clsDstblPalletReport
                        adpt.Fill(GetDataSetSort, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataSet that was filled.</returns>
    ''' <remarks>This method uses wildcards in the Where statement. This WILL fail if the database field references an integer column type.</remarks>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport

        ' String values use LIKE with caller-supplied wildcards, and others use "=", as in
        ' GetDataTableLike. Rows go into the data set's "tblPalletReport" table.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                If TypeOf pParam.Value Is String Then
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataSetLike = New clsDstblPalletReport
                        adpt.Fill(GetDataSetLike, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataSet that was filled.</returns>
    ''' <remarks>This method uses wildcards in the Where statement. This WILL fail if the database field references an integer column type.</remarks>
    '''----------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport

        ' This applies the LIKE-or-equality filter of GetDataSetLike, then the checked ORDER BY.
        ' Rows go into the data set's "tblPalletReport" table.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                If TypeOf pParam.Value Is String Then
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Append the order by statement
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetDataSetLikeSort = New clsDstblPalletReport
                        adpt.Fill(GetDataSetLikeSort, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <returns>The DataSet that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetRecord() As clsDstblPalletReport

        ' The query has no filter, so this returns every row of the table, the same as
        ' GetDataSet().
        Try

            ' Variables
            Dim strSQL As String

            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetRecord = New clsDstblPalletReport
                        adpt.Fill(GetRecord, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataSet that was filled.</returns>
    '''----------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport

        ' This uses the equality filter of GetDataSet. No row limit is applied, so every match is
        ' returned, and no parameters returns every row.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)

            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' The column is taken from the parameter name, as in GetDataTable.
                liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetRecord = New clsDstblPalletReport
                        adpt.Fill(GetRecord, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Fills a DataSet from data retieved from the table tblPalletReport.
    ''' </summary>
    ''' <param name="aspParams">The parameter names and values to filter the data by.</param>
    ''' <returns>The DataSet that was filled.</returns>
    ''' <remarks>This method uses wildcards in the Where statement. This WILL fail if the database field references an integer column type.</remarks>
    '''----------------------------------------------------------------------
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport

        ' This uses the LIKE-or-equality filter of GetDataSetLike. No row limit is applied, so a
        ' wildcard value can return many rows.
        Try

            ' Variables
            Dim strSQL As String
            Dim liWhereParams As New List(Of String)


            ' Start the SQL
            strSQL = "SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG] FROM [tblPalletReport]"

            ' Append the Where clause
            For Each pParam As SqlClient.SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' A String value gets LIKE and any other type gets "=", the same rule as
                ' GetDataTableLike.
                If TypeOf pParam.Value Is String Then
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    liWhereParams.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            If liWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liWhereParams.ToArray, " AND ")
            End If

            ' Retrieve data from database
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using adpt As New SqlClient.SqlDataAdapter(objCommand)
                        GetRecordLike = New clsDstblPalletReport
                        adpt.Fill(GetRecordLike, "tblPalletReport")
                    End Using
                End Using
                objConnection.Close()
            End Using

        Catch ThreadExcept As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & Ex.Message, Ex)

        End Try

    End Function

    ' Columns that may be used to sort the table
    Private Shared ReadOnly m_astrOrderByColumns() As String = {"PalletReportID", "fldPalletReportDestinationID", "fldPalletReportSpeciesID", "fldPalletReportProductID", "fldPalletReportMinSize", "fldPalletReportMaxSize", "fldPalletReportBinCount", "fldPalletReportBinKG", "fldPalletReportCostPriceKG", "fldPalletReportSellPriceKG"}

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' Checks that an ORDER BY list only names columns of tblPalletReport,
    ''' each optionally followed by ASC or DESC.
    ''' </summary>
    ''' <param name="strOrderBy">The order by list.</param>
    ''' <returns>The checked order by list.</returns>
    '''----------------------------------------------------------------------
    Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String

        ' ORDER BY cannot take a SqlParameter, so the sort list is spliced into the SQL as text.
        ' Each comma-separated item is checked here instead. For example, "fldPalletReportMinSize,
        ' [PalletReportID] desc" passes.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Words are split on spaces, tabs and line breaks, with empty entries dropped, so
            ' "fldPalletReportBinKG" followed by a tab and "DESC" counts as two words. An empty
            ' item yields zero words and is rejected. An empty list or a trailing comma, as in
            ' "PalletReportID,", produces such an item.
            Dim astrWords() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Column names match ignoring case, after square brackets are trimmed from either end.
            ' The direction word must be ASC or DESC in any case. Three or more words in one item,
            ' such as a COLLATE clause, are rejected.
            If astrWords.Length < 1 OrElse astrWords.Length > 2 _
                OrElse Not m_astrOrderByColumns.Contains(astrWords(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) _
                OrElse (astrWords.Length = 2 AndAlso Not {"ASC", "DESC"}.Contains(astrWords(1).ToUpperInvariant())) Then
                ' Every caller runs this inside its Try, so this exception reaches their caller
                ' wrapped in a second ApplicationException that repeats this message. A Nothing
                ' list fails earlier, at Split, with a NullReferenceException that is wrapped the
                ' same way.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
        Next
        ' The caller's own text is returned, not a rebuilt list, so brackets, case and spacing
        ' reach SQL Server exactly as given once every item has passed.
        Return strOrderBy

    End Function

#End Region

End Class
