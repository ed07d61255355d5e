Partial Friend NotInheritable Class clsDbtblBoat

#Region "Fill by LIKE DataTable"

    ''' <summary>
    ''' Gets data from the table "tblBoat" into a DataTable LIKE
    ''' <example>For example;
    ''' <code>
    ''' Dim aDt as clsDbtblBoat.clsDttblBoat
    ''' aDt = clsDbtblBoat.GetDataTable()
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsDttblBoat</returns>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoat

        ' Builds one WHERE clause from the given parameters. String values become LIKE tests,
        ' any other value an exact match, and all tests are joined with AND.
        Dim adtData As clsDttblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Each parameter name is used twice: with its '@' as the placeholder in the
                ' command text, and without it as the column name in brackets. So the name
                ' must carry the prefix and must otherwise equal a column of tblBoat. The
                ' exception thrown here is caught by the general Catch below and reaches the
                ' caller wrapped.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If the query is a string then do a LIKE comparison, otherwise make it exact match
                If TypeOf spParam.Value Is String Then
                    ' LIKE only widens the match when the value itself holds wildcards. For
                    ' example, @BoatName = "Sea%" gives "[BoatName] LIKE @BoatName" and
                    ' matches every name starting with Sea, while "Sea" alone matches only
                    ' that exact name. Trim strips every leading and trailing '@', so
                    ' "@BoatName" and "@@BoatName" both give [BoatName].
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' DBNull.Value is not a String and lands here. "= @Name" against NULL
                    ' matches no rows under SqlClient's default ANSI_NULLS setting.
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Example: @BoatName "Sea%" and @BoatID 3 give " WHERE [BoatName] LIKE @BoatName
            ' AND [BoatID] = @BoatID". Every test must hold. With no parameters the clause is
            ' left out and all rows come back.
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    ' The parameter objects join this command's collection. ADO.NET refuses a
                    ' parameter already held by another command's collection, so callers
                    ' should pass new SqlParameter instances to each call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adtData = New clsDttblBoat
                        ' Fill matches result columns to the typed table's columns by name, so
                        ' the SELECT list and the clsDttblBoat columns must keep the same
                        ' names.
                        sdaAdapter.Fill(adtData)
                    End Using
                End Using
                ' An exception skips this line, but leaving the Using block still closes the
                ' connection.
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrown as is so an aborting thread is not reported as a data error. This Catch
            ' must stay ahead of the general one, which would otherwise catch and wrap the
            ' abort.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, including the '@' check above. The method name and
            ' inner message go into the text, and the original exception is kept as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        ' Every failure path throws, so reaching here means Fill ran. A search with no match
        ' returns an empty table, never Nothing.
        Return adtData
    End Function

    ''' <summary>
    ''' Gets data from the table "tblBoat" into a DataTable LIKE sorted
    ''' <example>For example;
    ''' <code>
    ''' Dim aDt as clsDbtblBoat.clsDttblBoat
    ''' aDt = clsDbtblBoat.GetDataTable()
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="strOrderBy">List of field names to sort by, comma separated</param>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsTblBoat</returns>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoat

        ' Same filter rules as GetDataTableLike, with strOrderBy appended as the ORDER BY list
        ' after the WHERE clause.
        Dim adtData As clsDttblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If the query is a string then do a LIKE comparison, otherwise make it exact match
                If TypeOf spParam.Value Is String Then
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Example: @BoatName "Sea%" with strOrderBy "BoatName" gives " WHERE [BoatName]
            ' LIKE @BoatName ORDER BY BoatName".
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")

            ' Only allow field names, brackets, commas and sort directions in the sort list
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                ' The pattern admits only letters, digits, underscores, brackets, dots, spaces
                ' and commas. So "BoatName DESC, [BoatID]" passes, while any list with quotes,
                ' semicolons, hyphens or parentheses is refused before a connection is opened.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Nothing or an empty string passes the check above and sorts by [BoatID].
            sSql &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BoatID]", strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adtData = New clsDttblBoat
                        sdaAdapter.Fill(adtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adtData
    End Function
#End Region

#Region "Fill by DataTable"

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataTable
    ''' <example>For example;
    ''' <code>
    ''' Dim aDt as clsDbtblBoat.clsDttblBoat
    ''' aDt = clsDbtblBoat.GetDataTable()
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="intBoatID">Field(s) to search(PK field first)</param>
    ''' <returns>Data filled clsTblBoat</returns>
    Friend Shared Function GetDataTable(intBoatID As Integer) As clsDttblBoat

        ' Exact lookup on BoatID. An ID with no row gives an empty table rather than an error.
        Dim adtData As clsDttblBoat

        Dim sSql As String

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    ' AddWithValue infers SqlDbType.Int from the Integer argument.
                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adtData = New clsDttblBoat
                        sdaAdapter.Fill(adtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adtData

    End Function
    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataTable sorted
    ''' <example>For example;
    ''' <code>
    ''' Dim aDt as clsDbtblBoat.clsDttblBoat
    ''' aDt = clsDbtblBoat.GetDataTable()
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="strOrderBy">List of field names to sort by, comma separated</param>
    ''' <param name="intBoatID">Field(s) to search(PK field first)</param>
    ''' <returns>Data filled clsTblBoat</returns>
    Friend Shared Function GetDataTableSort(strOrderBy As String, intBoatID As Integer) As clsDttblBoat

        ' The sort list is checked before the SELECT text is built, so a bad list throws
        ' without touching the database.
        Dim adtData As clsDttblBoat

        Dim sSql As String

        Try

            ' Only allow field names, brackets, commas and sort directions in the sort list
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' With a single BoatID filter, ORDER BY only changes the order among rows sharing
            ' that ID.
            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BoatID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adtData = New clsDttblBoat
                        sdaAdapter.Fill(adtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adtData

    End Function

#End Region

#Region "Fill by DataSet"

    ''' <summary>
    ''' Gets data from the table "tblBoat" into a DataSet
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSet()
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSet() As clsDstblBoat

        ' Loads all of tblBoat with no filter and no order, so row order is whatever SQL
        ' Server returns.
        Dim adsData As clsDstblBoat

        Dim sSql As String

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        ' Rows go into the DataSet table named "tblBoat". If clsDstblBoat's
                        ' table had another name, Fill would add a separate table under this
                        ' name and leave the typed one empty.
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

    ''' <summary>
    ''' Gets data from the table "tblBoat" into a DataSet sorted
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSetSort("BoatID DESC")
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="strOrderBy">List of field names to sort by, comma separated</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSetSort(strOrderBy As String) As clsDstblBoat

        Dim adsData As clsDstblBoat

        Dim sSql As String

        Try

            ' Only allow field names, brackets, commas and sort directions in the sort list
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Example: "BoatID DESC" gives "... FROM [tblBoat] ORDER BY BoatID DESC".
            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BoatID]", strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSet(1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoat

        ' Unlike the Like variants, every parameter here is an exact '=' match, including
        ' String values. So a '%' inside a value is compared literally.
        Dim adsData As clsDstblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The same name rule applies: "@BoatID" becomes "[BoatID] = @BoatID".
                asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet sorted
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSetSort("BoatID DESC", 1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="strOrderBy">List of field names to sort by, comma separated</param>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoat

        ' Exact-match filter as in GetDataSet, followed by the checked ORDER BY list.
        Dim adsData As clsDstblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")

            ' Only allow field names, brackets, commas and sort directions in the sort list
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' The ORDER BY must follow the WHERE clause, so it is appended only after the
            ' filter is complete.
            sSql &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BoatID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet LIKE
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSetLike(1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoat

        ' Same String-means-LIKE rule as GetDataTableLike, with the rows loaded into the
        ' DataSet table "tblBoat".
        Dim adsData As clsDstblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If the query is a string then do a LIKE comparison, otherwise make it exact match
                If TypeOf spParam.Value Is String Then
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet LIKE sorted
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSetSort("BoatID DESC", 1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="strOrderBy">List of field names to sort by, comma separated</param>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoat

        ' LIKE filter as in GetDataSetLike, then the checked ORDER BY list.
        Dim adsData As clsDstblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If the query is a string then do a LIKE comparison, otherwise make it exact match
                If TypeOf spParam.Value Is String Then
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")
            ' Only allow field names, brackets, commas and sort directions in the sort list
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            sSql &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BoatID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function
    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSet(1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="intBoatID">Field(s) to search(PK field first)</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSet(intBoatID As Integer) As clsDstblBoat

        ' A call such as GetDataSet(1) binds to this overload, since an Integer cannot convert
        ' to SqlParameter.
        Dim adsData As clsDstblBoat

        Dim sSql As String

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function
    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet sorted
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetDataSetSort("BoatID DESC", 1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="strOrderBy">List of field names to sort by, comma separated</param>
    ''' <param name="intBoatID">Field(s) to search(PK field first)</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetDataSetSort(strOrderBy As String, intBoatID As Integer) As clsDstblBoat

        ' The sort list is checked first, and BoatID is always an exact match.
        Dim adsData As clsDstblBoat

        Dim sSql As String

        Try

            ' Only allow field names, brackets, commas and sort directions in the sort list
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[BoatID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

#End Region

#Region "Fill by DataSet: returns first record only"

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetRecord(1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="intBoatID">Field(s) to search(PK field first)</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetRecord(intBoatID As Integer) As clsDstblBoat

        ' Returns the whole DataSet. An unmatched ID leaves its tblBoat table empty.
        Dim adsData As clsDstblBoat

        Dim sSql As String

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetRecord(1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetRecord(ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoat

        ' Every parameter is an exact match here, including String values.
        Dim adsData As clsDstblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

    ''' <summary>
    ''' Gets record(s) from the table "tblBoat" into a DataSet using LIKE
    ''' <example>For example;
    ''' <code>
    ''' Dim ads as clsDbtblBoat.clsDstblBoat
    ''' ads = clsDbtblBoat.GetRecordLike(1)
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="aspParams">Comma separated list of SqlParameters for which to search</param>
    ''' <returns>Data filled clsDstblBoat</returns>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoat

        ' String values become LIKE tests and other values exact matches. With no parameters
        ' every row is loaded.
        Dim adsData As clsDstblBoat

        Dim sSql As String
        Dim asColumns As New List(Of String)

        Try

            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' Loop through each parameter and add the column and parameter
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If the query is a string then do a LIKE comparison, otherwise make it exact match
                If TypeOf spParam.Value Is String Then
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If asColumns.Count > 0 Then sSql &= " WHERE " & Join(asColumns.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        adsData = New clsDstblBoat
                        sdaAdapter.Fill(adsData, "tblBoat")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adsData

    End Function

#End Region

#Region "Returns first record only"

    ''' <summary>
    ''' Gets the first record from the table "tblBoat" into a DataRow
    ''' <example>For example;
    ''' <code>
    ''' Dim adr as clsDbtblBoat.clsDrtblBoat
    ''' adr = clsDbtblBoat.GetDataRow()
    ''' </code>
    ''' </example>
    ''' </summary>
    ''' <param name="scConnection">Optional SqlConnection to use</param>
    ''' <returns>Data filled clsDrtblBoat</returns>
    Friend Shared Function GetDataRow(scConnection As SqlClient.SqlConnection) As clsDrtblBoat

        ' Stays Nothing when tblBoat has no rows, and that Nothing is what the caller gets
        ' back.
        Dim adrData As clsDrtblBoat = Nothing

        Dim sSql As String

        Try

            ' With no WHERE and no ORDER BY, SQL does not define which row comes first, so the
            ' row returned can differ between calls.
            sSql = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"

            ' The caller owns this connection: it is never opened, closed or disposed here.
            ' Fill opens a closed connection for the call and closes it again, and leaves an
            ' already open one open. Passing Nothing makes Fill fail, and that error comes
            ' back wrapped.
            Using scCommand As New SqlClient.SqlCommand(sSql, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using adtTable As New clsDttblBoat
                        sdaAdapter.Fill(adtTable)
                        If adtTable.Rows.Count > 0 Then
                            ' The cast holds only while clsDttblBoat builds its rows as
                            ' clsDrtblBoat.
                            adrData = CType(adtTable.Rows(0), clsDrtblBoat)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return adrData

    End Function
#End Region

End Class
