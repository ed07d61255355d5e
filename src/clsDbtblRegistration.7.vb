#Region "Imports"

Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Seafood_Management_System.mdlDeclaration

#End Region

Partial Friend NotInheritable Class clsDbtblRegistration

#Region "Public Functions"

    '   ***************************************
    '   DB Table GetRecord Function to return typed datasets
    '   ***************************************

    Friend Shared Function GetRecord( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction _
    ) _
                As clsDstblRegistration


        ' Returns every row of tblRegistration in a new typed DataSet, read through the caller's
        ' connection and transaction. Any failure other than a thread abort reaches the caller as
        ' an ApplicationException whose InnerException is the original error.
        Try
            '   Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDstblRegistration()

                    ' Fill opens the connection if it is closed and closes it again afterwards; a
                    ' connection that is already open is left open. Rows go into the DataTable
                    ' named "tblRegistration", which Fill creates if the DataSet has no table by
                    ' that name.
                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    ' Returning inside the Using blocks still disposes the command and the
                    ' adapter; the DataSet itself is not disposed and stays usable by the caller.
                    Return dsDataSet

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            ' Caught ahead of the general handler so a thread abort keeps its own type instead of
            ' being wrapped as an ApplicationException.
            Throw
        Catch ex As Exception

            ' The original message is copied into the new one and the original exception kept as
            ' InnerException, so the server's error text is not lost.
            Dim exNew As New ApplicationException("clsDbtblRegistration.GetRecord: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Function

    Friend Shared Function GetRecord( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlParameter _
    ) _
                As clsDstblRegistration

        Try

            '   Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    ' Thrown inside the Try, so it reaches the caller wrapped in the
                    ' ApplicationException built below. A parameter whose name is Nothing fails at
                    ' StartsWith and is wrapped the same way.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                ' Trim strips every "@" from both ends of the name, so the text left must be a
                ' column of tblRegistration or the statement fails on the server.
                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            ' The parameters are attached to this command's collection. A SqlParameter can belong
            ' to only one SqlParameterCollection, so the same parameter objects cannot be passed
            ' to a later call.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                '	Add the array of parameters passed in
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDstblRegistration()

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    Return dsDataSet

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.GetRecord: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Function

    Friend Shared Function GetRecordLike( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlParameter _
    ) _
                As clsDstblRegistration

        Try

            '   Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                '	For parameters containing strings, use the LIKE comparison operator
                If TypeOf spParam.Value Is String Then
                    ' Both % and _ act as wildcards here, so a value that needs either character
                    ' literally must escape it in the value itself.
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, including DBNull, are compared with "=". "= NULL" matches
                    ' no row under SQL Server's default ANSI_NULLS setting.
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                '	Add the array of parameters passed in
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDstblRegistration()

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    Return dsDataSet

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.GetRecord: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Function

#End Region

#Region "Friend Subroutines"

    '	***************************************
    '	DS Table Fill Subroutines
    '	***************************************

#Region "No Connection passed"

    '	Fill with no Where clause, no sort order, and no parameters
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)

        ' Fills the caller's DataSet with every row, using a connection of its own built from
        ' g_strConnectionString. The Using disposes that connection even when Fill throws. Rows
        ' are added to any already in the "tblRegistration" table; if that table has a primary
        ' key, rows with matching keys are overwritten rather than duplicated.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Opened explicitly, so Fill leaves it open and the one connection serves the
                ' whole call.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with no Where clause and a sort order (ORDER BY)
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)

        ' strOrderBy goes into the SQL text as written, so it must be a valid ORDER BY list such
        ' as "[LastName], [FirstName]". An empty string leaves "ORDER BY" with nothing after it,
        ' and the statement fails.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration] ORDER BY " + strOrderBy

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause and parameter(s), no sort order
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        ' Fills the caller's DataSet on its own connection, with the same equality filter as
        ' GetRecord with parameters: every condition must hold, and no parameters means no filter.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    '	Add the array of parameters passed in
                    scCommand.Parameters.AddRange(aspParams)


                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause, parameter(s), and a sort order (ORDER BY)
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        ' Combines the equality filter with a sort. strOrderBy follows the same rules as in
        ' FillSort without parameters.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                ' Appended before the ORDER BY clause below, because SQL Server requires WHERE to
                ' precede ORDER BY.
                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            '	Add the ORDER BY clause
            strSQL &= " ORDER BY " + strOrderBy

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    '	Add the array of parameters passed in
                    scCommand.Parameters.AddRange(aspParams)


                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause LIKE parameter(s) and no sort order
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        ' Fills on its own connection, with LIKE for String values and "=" for all others, as in
        ' GetRecordLike.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                '	For parameters containing strings, use the LIKE comparison operator
                If TypeOf spParam.Value Is String Then
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    '	Add the array of parameters passed in
                    scCommand.Parameters.AddRange(aspParams)


                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause LIKE parameter(s) and a sort order (ORDER BY)
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        ' The LIKE filter plus a sort. A pattern such as "%Bay%" on "@Suburb" combined with
        ' "[Suburb]" returns matching suburbs in order.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                '	For parameters containing strings, use the LIKE comparison operator
                If TypeOf spParam.Value Is String Then
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                ' Must come before ORDER BY, which is appended next.
                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            '	Add the ORDER BY clause
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    '	Add the array of parameters passed in
                    scCommand.Parameters.AddRange(aspParams)


                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        sdaAdapter.Fill(dsDataSet, "tblRegistration")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

#End Region

#Region "Connection passed"

    '	Fill with no Where clause, no sort order, and no parameters
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)

        ' The caller owns this connection: Fill opens it if closed and closes it again, and leaves
        ' it open otherwise. No transaction is set on the command, so if the connection has a
        ' pending transaction, SqlClient refuses to run the command; the overload taking a
        ' transaction must be used then.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"


            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with no Where clause and a sort order (ORDER BY)
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)

        ' Sorted read on the caller's connection. strOrderBy must be a valid ORDER BY list; an
        ' empty one makes the statement fail.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration] ORDER BY " + strOrderBy


            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause and parameter(s), no sort order
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' Equality filter on the caller's connection; the rules for parameter names and for an
        ' empty parameter list are those of GetRecord with parameters.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If


            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                '	Add the array of parameters passed in
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause, parameter(s), and a sort order (ORDER BY)
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' Equality filter and sort on the caller's connection. The WHERE clause is built first and
        ' ORDER BY appended after it.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                ' Left out when no parameters were passed, so the statement becomes a plain sorted
                ' read of every row.
                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            '	Add the ORDER BY clause
            strSQL &= " ORDER BY " + strOrderBy


            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                '	Add the array of parameters passed in
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause LIKE parameter(s) and no sort order
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' LIKE filter on the caller's connection: String values use LIKE, and every other value,
        ' DBNull included, uses "=".
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                '	For parameters containing strings, use the LIKE comparison operator
                If TypeOf spParam.Value Is String Then
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If


            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                '	Add the array of parameters passed in
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

    '	Fill with a Where clause LIKE parameter(s) and a sort order (ORDER BY)
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' LIKE filter and sort on the caller's connection. Conditions are joined with AND, so a
        ' row must match every pattern and value.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            '	Create a temporary list of strings
            Dim stlWhere As New List(Of String)

            '	Loop through the array of parameters passed in and validate them
            For Each spParam As SqlParameter In aspParams

                '	Check if there is a leading at (@) sign for the parameter name
                If spParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                '	Build the strings for the WHERE clause for each parameter
                '	For parameters containing strings, use the LIKE comparison operator
                If TypeOf spParam.Value Is String Then
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    stlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            '	Check if we have any SQL WHERE clause strings and add them to the SELECT statement
            If stlWhere.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", stlWhere.ToArray())

            End If

            '	Add the ORDER BY clause
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                '	Add the array of parameters passed in
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

#End Region

#Region "Connection & Transaction passed"

    '	Fill with no Where clause, no sort order, and no parameters
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        ' Runs inside the caller's transaction, so the read sees that transaction's own
        ' uncommitted changes. It does not fail the way a command without a transaction does on a
        ' connection with a pending transaction.
        Try
            '	Create SQL Statement 
            Dim strSQL As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"


            ' The connection passed must be the one the transaction belongs to, or SqlClient
            ' rejects the command when it runs.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    sdaAdapter.Fill(dsDataSet, "tblRegistration")

                End Using

            End Using

        Catch generatedExceptionName As System.Threading.ThreadAbortException

            Throw
        Catch ex As Exception

            Dim exNew As New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)
            Throw exNew

        End Try

    End Sub

#End Region

#End Region

End Class
