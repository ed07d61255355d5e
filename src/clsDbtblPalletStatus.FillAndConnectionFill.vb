' Builds SELECT statements over the PalletStatus and PalletstatusDescription columns of
' tblPalletStatus and loads the results into a DataSet table named tblPalletStatus. The GetDataSet
' and GetRecord functions create a new clsDstblPalletStatus on a connection and transaction the
' caller supplies. The Fill and FillSort subs load into a DataSet the caller passes, either on a
' connection they open themselves from g_strConnectionString or on one the caller owns. The
' ParamArray overloads turn each SqlParameter name into one WHERE predicate joined by AND. The
' Sort variants append an ORDER BY built from CheckOrderBy, and every method wraps failures in an
' ApplicationException that names the table.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblPalletStatus

    ''' <summary>
    ''' One sort term: a bracketed name with no inner brackets or a run of word characters,
    ''' optionally followed by a dot and a second such name, then an optional ASC or DESC after
    ''' whitespace; for example "[Pallet Status] DESC" or "tblPalletStatus.PalletStatus" each match
    ''' as a single term.
    ''' </summary>
    Private Const ORDER_BY_ITEM As String = "(\[[^\[\]]+\]|\w+)(\.(\[[^\[\]]+\]|\w+))?(\s+(ASC|DESC))?"
    ''' <summary>
    ''' Anchored at both ends, so the whole string must be one or more sort terms separated by
    ''' commas, with optional spaces around them; "PalletStatus, [PalletstatusDescription] DESC"
    ''' matches, while an empty string or text containing a semicolon or parenthesis does not. ASC
    ''' and DESC are written in upper case here, so a lower-case direction matches only if the code
    ''' applying the pattern ignores case.
    ''' </summary>
    Private Const ORDER_BY_PATTERN As String = "^\s*" & ORDER_BY_ITEM & "(\s*,\s*" & ORDER_BY_ITEM & ")*\s*$"


#Region "SELECT STATEMENTS"

#Region "GetDataSet"

    'RETURNS DATASET USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE. 
    'ANY STRING VALUES WILL BE CREATED AS A 'LIKE' CLAUSE - SORTED
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String _
    , ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletStatus

        ' The '@' name check below sits inside this Try, so its ApplicationException is caught by
        ' the general handler and rethrown wrapped inside a second ApplicationException whose
        ' message carries the table prefix.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            ' Collects one predicate per parameter, in the order the parameters were passed; they
            ' are later joined with AND, so every condition must hold for a row to be returned.
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                ' The column name comes from the parameter name, so each parameter must be named
                ' exactly after a column of tblPalletStatus; a name without '@' is rejected before
                ' any SQL is sent.
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                ' Only a value whose runtime type is String gets LIKE; an Integer, DBNull or
                ' Nothing value takes the equality branch. LIKE adds no wildcards itself, so the
                ' caller puts any % or _ inside the value.
                If TypeOf wspParam.Value Is String Then
                    ' Trim removes '@' from both ends of the name, so "@PalletstatusDescription"
                    ' with value "Ship%" becomes "[PalletstatusDescription] LIKE
                    ' @PalletstatusDescription".
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & wspParam.ParameterName)
                Else
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
                End If
            Next

            If wstrParams.Count > 0 Then
                ' With no parameters the WHERE is omitted and every row is selected; with two, the
                ' result reads for example "WHERE [PalletStatus] = @PalletStatus AND
                ' [PalletstatusDescription] LIKE @PalletstatusDescription".
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If

            'ADD ORDER BY CLAUSE
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)


            ' Runs on the caller's connection and transaction, neither of which is opened,
            ' committed or disposed here; the transaction may be Nothing when none is active.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The same SqlParameter objects used to build the predicates are attached to this
                ' command, so the names in the SQL and in the collection always agree; a parameter
                ' object must not already belong to another command's collection.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Assigning to the function name sets the return value, so a fresh
                    ' clsDstblPalletStatus is returned holding whatever rows the adapter loads.
                    GetDataSetLikeSort = New clsDstblPalletStatus
                    ' The rows go into a table named tblPalletStatus inside the new DataSet; a
                    ' query that matches nothing still returns the DataSet, not Nothing.
                    sdaDataAdapter.Fill(GetDataSetLikeSort, "tblPalletStatus")

                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            ' The message prefix names GetDataSet, the same prefix used by the keyed GetDataSet
            ' below, and the original exception is kept as InnerException.
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try
    End Function

    'RETURNS DETASET OF SINGLE ROW 
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal intPalletStatus As Integer) As clsDstblPalletStatus

        ' The ThreadAbortException handler is listed before the general one because Visual Basic
        ' uses the first Catch that matches; in the reverse order an abort would be wrapped as an
        ' ApplicationException.
        Try

            Dim strSQL As String

            ' Selects by key only; an unknown PalletStatus gives an empty table rather than an
            ' error.
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' AddWithValue infers the SQL type from the Integer argument, so the key is sent
                ' as an integer parameter rather than spliced into the text.
                scCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetDataSet = New clsDstblPalletStatus
                    sdaDataAdapter.Fill(GetDataSet, "tblPalletStatus")

                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try
    End Function

#End Region

#Region "GetRecord"

    'RETURNS DETASET OF SINGLE ROW 
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal intPalletStatus As Integer) As clsDstblPalletStatus

        ' Same statement and result as the keyed GetDataSet; only the name and the error prefix
        ' differ.
        Try

            Dim strSQL As String

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetRecord = New clsDstblPalletStatus
                    sdaDataAdapter.Fill(GetRecord, "tblPalletStatus")

                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try
    End Function

    '''<summary>RETURNS DATASET OF A SINGLE ROW USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE.</summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletStatus

        ' Unlike GetRecordLike, every value is compared with '=', strings included, so a % in a
        ' string value is matched literally.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                ' Example: a parameter "@PalletStatus" with value 3 produces "[PalletStatus] =
                ' @PalletStatus".
                wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
            Next

            If wstrParams.Count > 0 Then
                ' The summary speaks of a single row, but the number of rows depends on the
                ' predicates; with an empty ParamArray the statement has no WHERE and loads the
                ' whole table.
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetRecord = New clsDstblPalletStatus
                    sdaDataAdapter.Fill(GetRecord, "tblPalletStatus")

                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Function

    'RETURNS DATASET OF A SINGLE ROW USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE. 
    'ANY STRING VALUES WILL BE CREATED AS A 'LIKE' CLAUSE
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal ParamArray aspParams() As SqlParameter) As clsDstblPalletStatus

        ' Builds the same predicates as GetDataSetLikeSort without an ORDER BY, so row order is
        ' whatever the server returns.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                If TypeOf wspParam.Value Is String Then
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & wspParam.ParameterName)
                Else
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
                End If
            Next

            If wstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetRecordLike = New clsDstblPalletStatus
                    sdaDataAdapter.Fill(GetRecordLike, "tblPalletStatus")

                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            ' The error text uses the GetRecord prefix, so a logged message alone does not tell
            ' GetRecordLike apart from GetRecord.
            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Function

#End Region

#Region "Fill"

    'FILLS DATASET WITH ALL ROWS
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)

        ' Opens and closes its own connection from g_strConnectionString, so it cannot join a
        ' transaction the caller holds.
        Try

            Dim strSQL As String

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            ' The Using block disposes the connection even when Open or Fill throws, before the
            ' handler below wraps the error.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' The connection is opened explicitly; because it is already open when Fill runs,
                ' the adapter leaves it open and the Close below ends it.
                scConnection.Open()


                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' Rows are loaded into the caller's DataSet under the table name
                        ' tblPalletStatus; if that table already exists the rows are added to it
                        ' instead of replacing it.
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'Fill

    'FILLS DATASET WITH ALL ROWS - SORTED
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
    , ByVal strOrderBy As String)

        ' Same as the all-rows Fill, with an ORDER BY appended.
        Try

            Dim strSQL As String

            ' Column names in ORDER BY cannot be sent as SQL parameters, so the text returned by
            ' CheckOrderBy is concatenated directly into the statement.
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()


                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'FillSort

    '''<summary>FILLS THE PASSED DATASET USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE</summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        ' Builds equality-only predicates from the parameters and runs them on a private
        ' connection.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            ' Each parameter name must start with '@'; the first one that does not stops the loop,
            ' and no SQL is sent.
            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
            Next

            If wstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If


            ' The statement text is complete before any connection exists, so a bad parameter name
            ' fails without opening a connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The parameters are added after the text is built, and their names match the
                    ' placeholders produced in the loop.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'Fill

    '''<summary>FILLS THE PASSED DATASET USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE - SORTED</summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
    , ByVal strOrderBy As String _
    , ByVal ParamArray aspParams() As SqlParameter)

        ' Order of steps matters: WHERE first, then ORDER BY, as the SQL grammar requires.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
            Next

            ' When no parameters are passed, the statement goes straight from the FROM clause to
            ' ORDER BY.
            If wstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If

            'ADD ORDER BY CLAUSE
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)


            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'FillSort


    '''<summary>FILLS THE PASSED DATASET USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE. ANY STRING VALUES WILL BE CREATED AS A 'LIKE' CLAUSE</summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        ' Like the parameter Fill above, but string values become LIKE predicates and all other
        ' values stay as equality.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                ' A string parameter holding no wildcard behaves like '=' under LIKE, apart from
                ' how trailing spaces are compared.
                If TypeOf wspParam.Value Is String Then
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & wspParam.ParameterName)
                Else
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
                End If
            Next

            If wstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If


            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'FillLike

    '''<summary>FILLS THE PASSED DATASET USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE.  ANY STRING VALUES WILL BE CREATED AS A 'LIKE' CLAUSE - SORTED</summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet _
    , ByVal strOrderBy As String _
    , ByVal ParamArray aspParams() As SqlParameter)

        ' Combines the LIKE rules of FillLike with the ORDER BY of FillSort on a private
        ' connection.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                ' The choice between LIKE and '=' is made from each parameter's value at call
                ' time, not from its declared SqlDbType.
                If TypeOf wspParam.Value Is String Then
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & wspParam.ParameterName)
                Else
                    wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
                End If
            Next

            If wstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If

            'ADD ORDER BY CLAUSE
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)


            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'FillLikeSort


    'FILLS DATASET WITH A SINGLE ROW
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intPalletStatus As Integer)

        ' Loads the rows whose PalletStatus equals the given key into the caller's DataSet; a
        ' missing key adds no rows.
        Try

            Dim strSQL As String

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The key is sent as a parameter named @PalletStatus, matching the placeholder
                    ' in the statement text.
                    scCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'Fill

    'FILLS DATASET WITH A SINGLE ROW - SORTED
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
    , ByVal strOrderBy As String _
    , ByVal intPalletStatus As Integer)

        ' The ORDER BY applies to the rows matching a single key; the order matters only if more
        ' than one row can share that key.
        Try

            Dim strSQL As String

            ' WHERE comes before ORDER BY in the text, and the sort string is spliced in after
            ' CheckOrderBy returns.
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'FillSort


    'OVERLOADED TO ACCEPT SQLCONNECTION
    'FILLS DATASET WITH ALL ROWS
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)

        ' Uses the caller's connection without closing or disposing it; if it is closed,
        ' SqlDataAdapter.Fill opens it for the query and closes it again afterwards.
        Try

            Dim strSQL As String

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            ' No transaction is given to the command, so this overload cannot be used on a
            ' connection that has a pending local transaction; SqlCommand refuses to run in that
            ' state without its Transaction set.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'Fill

    'OVERLOADED TO ACCEPT SQLCONNECTION
    'FILLS DATASET WITH ALL ROWS - SORTED
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
    , ByVal strOrderBy As String _
    , ByVal scConnection As SqlConnection)

        ' Sorted form of the caller-connection Fill; the connection's state is left as it was
        ' found.
        Try

            Dim strSQL As String

            ' CheckOrderBy is evaluated while the string is built, so anything it throws is
            ' wrapped by the handler below before any query runs.
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'FillSort

    'OVERLOADED TO ACCEPT SQLCONNECTION
    '''<summary>FILLS THE PASSED DATASET USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE</summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        ' Equality-only parameter filter on the caller's connection, with no transaction attached
        ' to the command.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
            Next

            If wstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If


            ' Only the command and the adapter are disposed here; the connection remains the
            ' caller's to close.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Parameters join this command's collection; their names already appear in the
                ' WHERE text built above.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'Fill

    'OVERLOADED TO ACCEPT SQLCONNECTION
    '''<summary>FILLS THE PASSED DATASET USING THE PASSED SQLPARAMETERS TO CREATE A SELECT WHERE CLAUSE - SORTED</summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
    , ByVal strOrderBy As String _
    , ByVal scConnection As SqlConnection _
    , ByVal ParamArray aspParams() As SqlParameter)

        ' Equality filter plus ORDER BY on the caller's connection, with the clauses built in the
        ' same order as the private-connection FillSort.
        Try

            Dim strSQL As String
            Dim wspParam As SqlParameter
            Dim wstrParams As New List(Of String)

            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each wspParam In aspParams
                If Not wspParam.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & wspParam.ParameterName)
                wstrParams.Add("[" & wspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & wspParam.ParameterName)
            Next

            If wstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(wstrParams.ToArray, " AND ")
            End If

            'ADD ORDER BY CLAUSE
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)


            ' The command is built after both clauses are complete, so the full text is sent to
            ' the server in one statement.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch xcpThreadEx As Threading.ThreadAbortException

            'THROWN AS RESULT OF RESPONSE.REDIRECT
            Throw
        Catch xcpException As Exception

            ' All Fill and FillSort overloads share the same Fill prefix, so the message shows the
            ' table involved but not which overload failed.
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " _
                & xcpException.Message, xcpException)
        End Try

    End Sub 'FillSort

#End Region

#End Region

End Class
