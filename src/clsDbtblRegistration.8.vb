' Reads rows of the SQL Server table tblRegistration into a DataSet, deletes rows from it, and
' builds the SqlParameter objects that both kinds of call take as filters. Each Fill variant
' selects the same eighteen columns into the DataTable named "tblRegistration", using the caller's
' connection and transaction. The Delete variants either open their own connection from
' g_strConnectionString or use the caller's. Filters come from the parameters: each parameter name
' without its "@" is used as the column name, and the conditions are joined with AND, so the Param
' and LikeParam factories at the bottom supply names that match real columns. Sort text never
' reaches the SQL directly, because OrderByClause rebuilds it from a fixed column list. Any
' failure except a thread abort surfaces as an ApplicationException that wraps the original.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblRegistration

	'================================================================
	' Fills a typed DataSet "dsDataSet" from table "[tblRegistration]".
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

		' The connection and transaction belong to the caller and are not disposed here. When a
		' transaction is passed, it must be the one open on scConnection.
		Try
            ' No WHERE clause is built, so every row is read and only the order varies. For
            ' example, strOrderBy "lastname desc, [FirstName]" makes the query end in " ORDER BY
            ' [LastName] DESC, [FirstName]".
            Dim strSQL As String = _
"SELECT " & _
"[Title], " & _
"[FirstName], " & _
"[LastName], " & _
"[Company], " & _
"[Address], " & _
"[Suburb], " & _
"[State], " & _
"[Country], " & _
"[Postcode], " & _
"[Tel], " & _
"[Fax], " & _
"[Email], " & _
"[Note], " & _
"[Tax], " & _
"[Password], " & _
"[Expired], " & _
"[SnapshotPassword], " & _
"[SSMA_TimeStamp]" & _
" FROM [tblRegistration]" & _
" ORDER BY " & OrderByClause(strOrderBy)

            ' stTransaction may be Nothing only when no local transaction is pending on the
            ' connection. While one is pending, SqlClient refuses to run a command that does not
            ' carry it.
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
                    ' Rows are added to the DataSet table "tblRegistration", which the adapter
                    ' creates if it does not exist yet. Rows already there stay, so repeated calls
                    ' accumulate rows unless the table is cleared first or has a primary key that
                    ' lets matching rows be refreshed. If the connection is closed, Fill opens it
                    ' for the call and closes it again.
                    sdaDataAdapter.Fill(dsDataSet, "tblRegistration")
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            ' Rethrown unchanged before the general handler can see it, so a thread abort keeps
            ' its own type rather than becoming an ApplicationException.
            Throw

        Catch exp As Exception
            ' Every other error is wrapped with the table name in the message and kept as
            ' InnerException, including a sort expression rejected by OrderByClause.
            Throw New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

	End Sub

	'================================================================
    ' Fills a typed DataSet "dsDataSet" from table "[tblRegistration]".
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try
            ' Holds one "[Column] = @Column" condition per parameter, in argument order.
            Dim asCriterias As New List(Of String)
            Dim strSQL As String = _
"SELECT " & _
"[Title], " & _
"[FirstName], " & _
"[LastName], " & _
"[Company], " & _
"[Address], " & _
"[Suburb], " & _
"[State], " & _
"[Country], " & _
"[Postcode], " & _
"[Tel], " & _
"[Fax], " & _
"[Email], " & _
"[Note], " & _
"[Tax], " & _
"[Password], " & _
"[Expired], " & _
"[SnapshotPassword], " & _
"[SSMA_TimeStamp]" & _
" FROM [tblRegistration]"
            ' Names are checked before any SQL is sent, because the column name is taken from the
            ' text after the "@".
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For ParamLastName("Smith"), the name "@LastName" gives the condition "[LastName]
                ' = @LastName". The value itself never enters the SQL text.
                asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If asCriterias.Count > 0 Then
                ' With no parameters the query stays unfiltered. With two parameters, such as
                ' ParamLastName and ParamState, it gets " WHERE [LastName] = @LastName AND [State]
                ' = @State".
                strSQL += " WHERE " & Join(asCriterias.ToArray, " AND ")
            End If

            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same parameter objects whose names built the conditions are attached, so
                ' each name in the SQL has a matching entry in the collection.
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblRegistration")
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

    '================================================================
    ' Fills a typed DataSet "dsDataSet" from table "[tblRegistration]".
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim asCriterias As New List(Of String)
            Dim strSQL As String = _
"SELECT " & _
"[Title], " & _
"[FirstName], " & _
"[LastName], " & _
"[Company], " & _
"[Address], " & _
"[Suburb], " & _
"[State], " & _
"[Country], " & _
"[Postcode], " & _
"[Tel], " & _
"[Fax], " & _
"[Email], " & _
"[Note], " & _
"[Tax], " & _
"[Password], " & _
"[Expired], " & _
"[SnapshotPassword], " & _
"[SSMA_TimeStamp]" & _
" FROM [tblRegistration]"
            ' Filters are built exactly as in Fill: one equality condition per parameter, joined
            ' with AND.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If asCriterias.Count > 0 Then
                strSQL += " WHERE " & Join(asCriterias.ToArray, " AND ")
            End If
            ' ORDER BY is appended after the WHERE clause, as SQL requires. An empty or invalid
            ' sort text throws here, before anything is sent to the server.
            strSQL += " ORDER BY " & OrderByClause(strOrderBy)

            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblRegistration")
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

    '================================================================
    ' Fills a typed DataSet "dsDataSet" from table "[tblRegistration]".
    ' String parameters are matched with LIKE, all others with "=".
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim asCriterias As New List(Of String)
            Dim strSQL As String = _
"SELECT " & _
"[Title], " & _
"[FirstName], " & _
"[LastName], " & _
"[Company], " & _
"[Address], " & _
"[Suburb], " & _
"[State], " & _
"[Country], " & _
"[Postcode], " & _
"[Tel], " & _
"[Fax], " & _
"[Email], " & _
"[Note], " & _
"[Tax], " & _
"[Password], " & _
"[Expired], " & _
"[SnapshotPassword], " & _
"[SSMA_TimeStamp]" & _
" FROM [tblRegistration]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice rests on the runtime type of Value, not on SqlDbType. Strings use
                ' LIKE, while Single, Boolean, byte arrays and the DBNull that the Param factories
                ' produce for Nothing use "=". A value from ParamLastName("Smith") has no
                ' wildcards but still goes through LIKE.
                If TypeOf spParam.Value Is String Then
                    ' With LikeParamLastName("mit") the value is "%mit%", so "[LastName] LIKE
                    ' @LastName" matches any last name containing "mit".
                    asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If asCriterias.Count > 0 Then
                strSQL += " WHERE " & Join(asCriterias.ToArray, " AND ")
            End If

            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblRegistration")
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

    '================================================================
    ' Fills a typed DataSet "dsDataSet" from table "[tblRegistration]".
    ' String parameters are matched with LIKE, all others with "=".
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim asCriterias As New List(Of String)
            Dim strSQL As String = _
"SELECT " & _
"[Title], " & _
"[FirstName], " & _
"[LastName], " & _
"[Company], " & _
"[Address], " & _
"[Suburb], " & _
"[State], " & _
"[Country], " & _
"[Postcode], " & _
"[Tel], " & _
"[Fax], " & _
"[Email], " & _
"[Note], " & _
"[Tax], " & _
"[Password], " & _
"[Expired], " & _
"[SnapshotPassword], " & _
"[SSMA_TimeStamp]" & _
" FROM [tblRegistration]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Same rule as FillLike: string values use LIKE, and all other values, including
                ' DBNull, use "=".
                If TypeOf spParam.Value Is String Then
                    asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If asCriterias.Count > 0 Then
                strSQL += " WHERE " & Join(asCriterias.ToArray, " AND ")
            End If
            ' The validated sort list follows the WHERE clause, e.g. " WHERE [Company] LIKE
            ' @Company ORDER BY [Company]".
            strSQL += " ORDER BY " & OrderByClause(strOrderBy)

            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblRegistration")
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Fill: Error retrieving data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

    ' Builds an ORDER BY list from column names of table "[tblRegistration]",
    ' each optionally bracketed and followed by ASC or DESC.
    Private Shared Function OrderByClause(ByVal strOrderBy As String) As String

        ' Whitelist of sortable names, identical to the SELECT list. Only entries taken from it,
        ' never the caller's spelling, are written into the ORDER BY text.
        Dim asColumns() As String = {"Title", "FirstName", "LastName", "Company", "Address", "Suburb", "State", "Country", "Postcode", "Tel", "Fax", "Email", "Note", "Tax", "Password", "Expired", "SnapshotPassword", "SSMA_TimeStamp"}
        Dim asItems As New List(Of String)
        ' A comma separates sort items. An empty string, a doubled comma or a trailing comma
        ' yields an empty item, which the length check rejects. A Nothing argument fails here and
        ' is wrapped by the calling Fill method.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Splitting on space, tab, CR and LF with empty entries removed tolerates extra
            ' whitespace, so " LastName   DESC " gives exactly two parts.
            Dim asParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Each item must be a column alone or a column plus one direction word. "LastName DESC
            ' extra" has three parts and is refused.
            If asParts.Length < 1 OrElse asParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strItem)
            End If
            ' Surrounding brackets are dropped, so "[LastName]" and "LastName" are looked up
            ' alike.
            Dim strColumn As String = asParts(0).Trim(New Char() {"["c, "]"c})
            ' Ordinal, case-insensitive lookup, so "lastname" finds index 2.
            Dim intIndex As Integer = Array.FindIndex(asColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If intIndex < 0 Then
                Throw New ApplicationException("Invalid sort column: " & asParts(0))
            End If
            ' The name is re-bracketed from the list entry, so "lastname" becomes "[LastName]".
            Dim strSort As String = "[" & asColumns(intIndex) & "]"
            If asParts.Length = 2 Then
                ' Only ASC and DESC are accepted, in any case, and they are emitted upper-case:
                ' "desc" becomes " DESC". With no direction word, SQL's default ascending order
                ' applies.
                If String.Equals(asParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(asParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strSort &= " " & asParts(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort direction: " & asParts(1))
                End If
            End If
            asItems.Add(strSort)
        Next
        ' Items are rejoined with ", " in the order given, e.g. "[LastName] DESC, [FirstName]".
        Return Join(asItems.ToArray, ", ")

    End Function

    ' Deletes data from table "[tblRegistration]".
    Friend Shared Sub Delete()

		Try
            ' Without a WHERE clause this removes every row in the table.
            Dim strSQL As String = "DELETE FROM [tblRegistration]"
            ' Uses its own connection built from g_strConnectionString, so the delete commits by
            ' itself and takes no part in any transaction the caller holds.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scmCommand As New SqlCommand(strSQL, scConnection)
                    scmCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Delete: Error deleting data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

	End Sub

	' Deletes data from table "[tblRegistration]".
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim asCriterias As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblRegistration]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' The connection is opened before the parameter names are checked. A bad name
                ' still throws inside the Using block, so the connection is disposed.
                scConnection.Open()
                For Each spParam As SqlParameter In aspParams
                    If Not spParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                    End If
                    asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                Next
                If asCriterias.Count > 0 Then
                    ' With no parameters this overload behaves like Delete() and empties the
                    ' table. ParamExpired(True) gives " WHERE [Expired] = @Expired". Matching is
                    ' always "=", so a LikeParam value is compared literally, percent signs
                    ' included.
                    strSQL += " WHERE " & Join(asCriterias.ToArray, " AND ")
                End If
                Using scmCommand As New SqlCommand(strSQL, scConnection)
                    scmCommand.Parameters.AddRange(aspParams)
                    scmCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Delete: Error deleting data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

    ' Deletes data from table "[tblRegistration]".
    ' Requires an SqlConnection to operate on.
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection)

		' The caller's connection must already be open, since ExecuteNonQuery does not open it. No
		' transaction is attached, so this overload cannot run while the connection has a local
		' transaction pending.
		Try
            Dim strSQL As String = "DELETE FROM [tblRegistration]"
            Using scmCommand As New SqlCommand(strSQL, scConnection)
                scmCommand.ExecuteNonQuery()
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Delete: Error deleting data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

	End Sub

	' Deletes data from table "[tblRegistration]".
    ' Requires an SqlConnection to operate on.
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' Filtered delete on the caller's open connection, with the conditions built as in Fill.
        ' The connection is left open afterwards.
        Try
            Dim asCriterias As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblRegistration]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If asCriterias.Count > 0 Then
                strSQL += " WHERE " & Join(asCriterias.ToArray, " AND ")
            End If
            Using scmCommand As New SqlCommand(strSQL, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                scmCommand.ExecuteNonQuery()
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Delete: Error deleting data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

    ' Deletes data from table "[tblRegistration]".
    ' Requires an SqlConnection to operate on.
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        ' Runs inside stTransaction, so the delete is undone if the caller rolls that transaction
        ' back.
        Try
            Dim strSQL As String = "DELETE FROM [tblRegistration]"
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmCommand.ExecuteNonQuery()
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Delete: Error deleting data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

    ' Deletes data from table "[tblRegistration]".
    ' Requires an SqlConnection to operate on.
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)

        ' Filtered delete inside the caller's transaction. An empty parameter list removes all
        ' rows, still within that transaction.
        Try
            Dim asCriterias As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblRegistration]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asCriterias.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If asCriterias.Count > 0 Then
                strSQL += " WHERE " & Join(asCriterias.ToArray, " AND ")
            End If
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                scmCommand.ExecuteNonQuery()
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDbtblRegistration.Delete: Error deleting data from table ""tblRegistration"": " & exp.Message, exp)

        End Try

    End Sub

	Friend Shared Shadows Function ParamTitle(ByVal strTitle As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Title"
		sp.SqlDbType = SqlDbType.NVarChar
        ' Is Nothing separates a missing value from an empty string. Nothing becomes SQL NULL,
        ' while "" is sent as an empty NVarChar.
        If strTitle Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strTitle
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Produces a contains pattern for FillLike and FillLikeSort. The text is wrapped in "%", and
    ''' each literal "%" becomes "[%]" so that it matches only a percent sign: "50%" gives
    ''' "%50[%]%". There is no Nothing case here, so a Nothing argument fails at Replace.
    ''' </summary>
    Friend Shared Shadows Function LikeParamTitle(ByVal strTitle As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Title", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strTitle.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Same shape as ParamTitle, for the FirstName column. Nothing maps to DBNull.
	''' </summary>
	Friend Shared Shadows Function ParamFirstName(ByVal strFirstName As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@FirstName"
		sp.SqlDbType = SqlDbType.NVarChar
        If strFirstName Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strFirstName
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Contains pattern for FirstName; "ann" gives "%ann%".
    ''' </summary>
    Friend Shared Shadows Function LikeParamFirstName(ByVal strFirstName As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@FirstName", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strFirstName.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for LastName. Nothing maps to DBNull, and any string is passed
	''' unchanged.
	''' </summary>
	Friend Shared Shadows Function ParamLastName(ByVal strLastName As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@LastName"
		sp.SqlDbType = SqlDbType.NVarChar
        If strLastName Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strLastName
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Contains pattern for LastName; the argument must not be Nothing.
    ''' </summary>
    Friend Shared Shadows Function LikeParamLastName(ByVal strLastName As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@LastName", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strLastName.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for Company, built like ParamTitle.
	''' </summary>
	Friend Shared Shadows Function ParamCompany(ByVal strCompany As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Company"
		sp.SqlDbType = SqlDbType.NVarChar
        If strCompany Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strCompany
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Contains pattern for Company, with literal "%" escaped as "[%]".
    ''' </summary>
    Friend Shared Shadows Function LikeParamCompany(ByVal strCompany As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Company", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strCompany.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for Address, built like ParamTitle.
	''' </summary>
	Friend Shared Shadows Function ParamAddress(ByVal strAddress As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Address"
		sp.SqlDbType = SqlDbType.NVarChar
        If strAddress Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strAddress
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Contains pattern for Address. Only "%" is rewritten; the rest of the text is kept as given.
    ''' </summary>
    Friend Shared Shadows Function LikeParamAddress(ByVal strAddress As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Address", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strAddress.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for Suburb, built like ParamTitle.
	''' </summary>
	Friend Shared Shadows Function ParamSuburb(ByVal strSuburb As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Suburb"
		sp.SqlDbType = SqlDbType.NVarChar
        If strSuburb Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strSuburb
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamSuburb(ByVal strSuburb As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Suburb", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strSuburb.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for State. Nothing maps to DBNull.
	''' </summary>
	Friend Shared Shadows Function ParamState(ByVal strState As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@State"
		sp.SqlDbType = SqlDbType.NVarChar
        If strState Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strState
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamState(ByVal strState As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@State", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strState.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for Country, built like ParamTitle.
	''' </summary>
	Friend Shared Shadows Function ParamCountry(ByVal strCountry As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Country"
		sp.SqlDbType = SqlDbType.NVarChar
        If strCountry Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strCountry
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamCountry(ByVal strCountry As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Country", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strCountry.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Postcode is sent as NVarChar text, so a value such as "0800" keeps its leading zero.
	''' </summary>
	Friend Shared Shadows Function ParamPostcode(ByVal strPostcode As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Postcode"
		sp.SqlDbType = SqlDbType.NVarChar
        If strPostcode Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strPostcode
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamPostcode(ByVal strPostcode As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Postcode", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strPostcode.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Tel is text, so formatting such as spaces or a leading "+" is compared as stored.
	''' </summary>
	Friend Shared Shadows Function ParamTel(ByVal strTel As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Tel"
		sp.SqlDbType = SqlDbType.NVarChar
        If strTel Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strTel
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamTel(ByVal strTel As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Tel", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strTel.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for Fax, built like ParamTel.
	''' </summary>
	Friend Shared Shadows Function ParamFax(ByVal strFax As String) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Fax"
		sp.SqlDbType = SqlDbType.NVarChar
        If strFax Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strFax
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamFax(ByVal strFax As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Fax", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strFax.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Value or equality filter for Email, built like ParamTitle.
	''' </summary>
	Friend Shared Shadows Function ParamEmail(ByVal strEmail As String) As SqlParameter

        Dim sp As New SqlParameter()
        sp.ParameterName = "@Email"
        sp.SqlDbType = SqlDbType.NVarChar
        If strEmail Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strEmail
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamEmail(ByVal strEmail As String) As SqlParameter

        Return New SqlParameter() With {.ParameterName = "@Email", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strEmail.Replace("%", "[%]") & "%"}

    End Function

    ''' <summary>
    ''' Value or equality filter for Note. No Size is set, so long notes are sent at their full
    ''' length.
    ''' </summary>
    Friend Shared Shadows Function ParamNote(ByVal strNote As String) As SqlParameter

        Dim sp As New SqlParameter()
        sp.ParameterName = "@Note"
        sp.SqlDbType = SqlDbType.NVarChar
        If strNote Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strNote
        End If

        Return sp

    End Function

    Friend Shared Shadows Function LikeParamNote(ByVal strNote As String) As SqlParameter

		Return New SqlParameter() With {.ParameterName = "@Note", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strNote.Replace("%", "[%]") & "%"}

	End Function

	''' <summary>
	''' Real matches the Single type, and a Single? without a value becomes DBNull. There is no
	''' LikeParamTax, and because the value is never a String, FillLike and FillLikeSort compare Tax
	''' with "=".
	''' </summary>
	Friend Shared Shadows Function ParamTax(ByVal sngTax As Single?) As SqlParameter

		Dim sp As New SqlParameter()
		sp.ParameterName = "@Tax"
		sp.SqlDbType = SqlDbType.Real
		If sngTax Is Nothing Then
			sp.Value = DBNull.Value
		Else
			' Boxing a Single? that holds a value stores the plain Single, which SqlClient sends
			' as Real.
			sp.Value = sngTax
		End If

		Return sp

	End Function

    ''' <summary>
    ''' Value or equality filter for Password, built like ParamTitle.
    ''' </summary>
    Friend Shared Shadows Function ParamPassword(ByVal strPassword As String) As SqlParameter

        Dim sp As New SqlParameter()
        sp.ParameterName = "@Password"
        sp.SqlDbType = SqlDbType.NVarChar
        If strPassword Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strPassword
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Contains pattern for Password, built like LikeParamTitle.
    ''' </summary>
    Friend Shared Shadows Function LikeParamPassword(ByVal strPassword As String) As SqlParameter

        Return New SqlParameter() With {.ParameterName = "@Password", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strPassword.Replace("%", "[%]") & "%"}

    End Function

    ''' <summary>
    ''' Bit column: True and False are sent as 1 and 0, and Nothing as DBNull. The Like variants
    ''' compare it with "=" because the value is not a String.
    ''' </summary>
    Friend Shared Shadows Function ParamExpired(ByVal blnExpired As Boolean?) As SqlParameter

        Dim sp As New SqlParameter()
        sp.ParameterName = "@Expired"
        sp.SqlDbType = SqlDbType.Bit
        If blnExpired Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = blnExpired
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Value or equality filter for SnapshotPassword, built like ParamTitle.
    ''' </summary>
    Friend Shared Shadows Function ParamSnapshotPassword(ByVal strSnapshotPassword As String) As SqlParameter

        Dim sp As New SqlParameter()
        sp.ParameterName = "@SnapshotPassword"
        sp.SqlDbType = SqlDbType.NVarChar
        If strSnapshotPassword Is Nothing Then
            sp.Value = DBNull.Value
        Else
            sp.Value = strSnapshotPassword
        End If

        Return sp

    End Function

    ''' <summary>
    ''' Contains pattern for SnapshotPassword, built like LikeParamTitle.
    ''' </summary>
    Friend Shared Shadows Function LikeParamSnapshotPassword(ByVal strSnapshotPassword As String) As SqlParameter

        Return New SqlParameter() With {.ParameterName = "@SnapshotPassword", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strSnapshotPassword.Replace("%", "[%]") & "%"}

    End Function

    ''' <summary>
    ''' Typed as Image, and the byte array is assigned as given, with no Nothing-to-DBNull step
    ''' unlike the other factories. Since the value is not a String, FillLike treats it with "=".
    ''' </summary>
    Friend Shared Shadows Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp() As Byte) As SqlParameter

        Dim sp As New SqlParameter()
        sp.ParameterName = "@SSMA_TimeStamp"
        sp.SqlDbType = SqlDbType.Image
        sp.Value = abytSSMA_TimeStamp

        Return sp

    End Function

End Class
