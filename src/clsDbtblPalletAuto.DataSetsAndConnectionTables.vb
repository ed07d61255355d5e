Imports System.Text.RegularExpressions

'---------------------------------------------------------------------------------------
' Module    : clsDbtblPalletAuto
' DateTime  : 3/30/2017 09:08
' Purpose   : Manages datasets and records from the tblPalletAuto table
'---------------------------------------------------------------------------------------
Partial Friend NotInheritable Class clsDbtblPalletAuto

   'GetDataSetSort
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataSetSort
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get all records in the table in a typed dataset
   'Usage: clsDbtblPalletAuto.GetDataSetSort(strOrderBy)
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDstblPalletAuto
       ' Returns every row whose columns equal all of the given parameters, sorted by strOrderBy.
       ' With no parameters there is no WHERE and every row of tblPalletAuto comes back.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try

           'Only allow column names, directions and separators in the ORDER BY
           If Not IsSafeOrderBy(strOrderBy) Then
               ' This is thrown inside the Try, so the catch below wraps it and this message ends
               ' up as the InnerException.
               Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
           End If

           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the leading @ the right-hand side would be read as a column name,
                   ' and the test would compare the column with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               ' The parameter name doubles as the column name. Trim strips every @ from both
               ' ends, so @fldPalletAutoSpeciesID gives [fldPalletAutoSpeciesID] =
               ' @fldPalletAutoSpeciesID. A name that is not a column of tblPalletAuto fails at
               ' the server.
               colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
           Next
           If colWheres.Count > 0 Then
               ' Every condition must hold: two parameters give WHERE [a] = @a AND [b] = @b. The
               ' WHERE has to be in place before the ORDER BY is appended, because SQL requires
               ' ORDER BY to come after WHERE.
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Add the ORDER BY (if needed)
           If Not String.IsNullOrWhiteSpace(strOrderBy) Then
               strSQL += " ORDER BY " & strOrderBy
           End If

           'Connect to the database
           Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
               ' This overload opens and closes its own connection, unlike the overloads that
               ' take one from the caller. A SqlParameter can belong to only one parameter
               ' collection, so each call needs its own parameter objects.
               scConnection.Open()

               'Execute the command
               Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                   'Add any parameters
                   scCommand.Parameters.AddRange(aspParams)

                   'Fill the dataset
                   Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                       'Fill dataset
                       GetDataSetSort = New clsDstblPalletAuto
                       ' Rows go into the dataset table named tblPalletAuto. Fill adds a table of
                       ' that name if the dataset has none.
                       sdaAdapter.Fill(GetDataSetSort, "tblPalletAuto")
                   End Using
               End Using
               ' If Fill throws, this line is skipped, but End Using still closes the connection.
               scConnection.Close()
           End Using

       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           ' Any failure other than a thread abort, including the checks above, is rethrown as an
           ' ApplicationException with the original kept as InnerException. The
           ' ThreadAbortException catch comes first so that it is passed on unwrapped.
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetDataSetLike
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataSetLike
   ' DateTime  : 3/30/2017 09:08
   'Sort and filter using LIKE keyword for strings
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataSetLike(ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDstblPalletAuto
       ' This works like GetDataSetSort but is unsorted, and string-valued parameters are matched
       ' with LIKE instead of =.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try


           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               ' The choice depends on the runtime type of Value: only a String gets LIKE, while
               ' numbers, Booleans, DBNull or Nothing get =. A DBNull value matches no rows,
               ' since = NULL is never true under the default ANSI_NULLS setting.
               If TypeOf spParam.Value Is String Then
                   ' The value's own % and _ wildcards apply and none are added. 'Cod%' matches
                   ' values starting with Cod, while 'Cod' needs an exact match.
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
               Else
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
               End If
           Next
           If colWheres.Count > 0 Then
               ' All conditions are joined with AND, so a row must satisfy every one of them.
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Connect to the database
           Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
               scConnection.Open()

               'Execute the command
               Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                   'Add any parameters
                   scCommand.Parameters.AddRange(aspParams)

                   'Fill the dataset
                   Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                       'Fill dataset
                       GetDataSetLike = New clsDstblPalletAuto
                       ' Rows land in the dataset table named tblPalletAuto.
                       sdaAdapter.Fill(GetDataSetLike, "tblPalletAuto")
                   End Using
               End Using
               scConnection.Close()
           End Using

       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           ' The original error is kept as InnerException.
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetDataSetLikeSort
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataSetLikeSort
   ' DateTime  : 3/30/2017 09:08
   'Get all records in the table in a typed dataset, sorted, and filtered using LIKE keyword for strings
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDstblPalletAuto
       ' Filters like GetDataSetLike, then sorts by a checked ORDER BY. With no parameters every
       ' row is returned, sorted.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try

           'Only allow column names, directions and separators in the ORDER BY
           If Not IsSafeOrderBy(strOrderBy) Then
               ' This is thrown inside the Try, so it reaches the caller wrapped by the catch
               ' below.
               Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
           End If

           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               ' Only a String value gets LIKE, with its own % and _ wildcards; every other value
               ' type is compared with =.
               If TypeOf spParam.Value Is String Then
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
               Else
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
               End If
           Next
           If colWheres.Count > 0 Then
               ' The WHERE must be appended before the ORDER BY that follows.
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Add the ORDER BY (if needed)
           If Not String.IsNullOrWhiteSpace(strOrderBy) Then
               strSQL += " ORDER BY " & strOrderBy
           End If

           'Connect to the database
           Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
               scConnection.Open()

               'Execute the command
               Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                   'Add any parameters
                   scCommand.Parameters.AddRange(aspParams)

                   'Fill the dataset
                   Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                       'Fill dataset
                       GetDataSetLikeSort = New clsDstblPalletAuto
                       ' Rows land in the dataset table named tblPalletAuto.
                       sdaAdapter.Fill(GetDataSetLikeSort, "tblPalletAuto")
                   End Using
               End Using
               scConnection.Close()
           End Using

       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           ' The original error is kept as InnerException.
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetRecord
   '---------------------------------------------------------------------------------------
   ' Procedure : GetRecord
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record information for a particular record 
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetRecord() As clsDstblPalletAuto
       ' There is no WHERE here, so every row of tblPalletAuto comes back in the dataset.
       Dim strSQL As String

       Try

           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"


           'Connect to the database
           Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
               scConnection.Open()

               'Execute the command
               Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)


                   'Fill the dataset
                   Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                       'Fill dataset
                       GetRecord = New clsDstblPalletAuto
                       sdaAdapter.Fill(GetRecord, "tblPalletAuto")
                   End Using
               End Using
               ' If Fill throws, End Using still closes the connection.
               scConnection.Close()
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetRecord
   '---------------------------------------------------------------------------------------
   ' Procedure : GetRecord
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record information for a particular record 
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetRecord(ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDstblPalletAuto
       ' Returns a dataset holding every row that equals all of the parameters, which can be zero
       ' or many rows. With no parameters it returns all rows.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try


           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               ' The parameter name minus its @ must be a column name of tblPalletAuto.
               colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
           Next
           If colWheres.Count > 0 Then
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Connect to the database
           Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
               scConnection.Open()

               'Execute the command
               Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                   'Add any parameters
                   scCommand.Parameters.AddRange(aspParams)

                   'Fill the dataset
                   Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                       'Fill dataset
                       GetRecord = New clsDstblPalletAuto
                       ' Rows land in the dataset table named tblPalletAuto.
                       sdaAdapter.Fill(GetRecord, "tblPalletAuto")
                   End Using
               End Using
               scConnection.Close()
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetRecordLike
   '---------------------------------------------------------------------------------------
   ' Procedure : GetRecordLike
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record information for a particular record with LIKE usage for strings
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetRecordLike(ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDstblPalletAuto
       ' Returns a dataset of every matching row, using LIKE for string values and = for
       ' everything else.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try


           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If
               ' Only a String value gets LIKE, and no wildcards are added, so a value without %
               ' or _ must match exactly.
               If TypeOf spParam.Value Is String Then
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
               Else
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
               End If
           Next
           If colWheres.Count > 0 Then
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Connect to the database
           Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
               scConnection.Open()

               'Execute the command
               Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                   'Add any parameters
                   scCommand.Parameters.AddRange(aspParams)

                   'Fill the dataset
                   Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                       'Fill dataset
                       GetRecordLike = New clsDstblPalletAuto
                       ' Rows land in the dataset table named tblPalletAuto.
                       sdaAdapter.Fill(GetRecordLike, "tblPalletAuto")
                   End Using
               End Using
               scConnection.Close()
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetRecord: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetDataRow
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataRow
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record information for a particular record 
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDrtblPalletAuto
       ' Uses the caller's connection and never opens or closes it. Fill opens a closed
       ' connection for the call and closes it again, and it leaves an already open one open.
       Dim strSQL As String

       Dim drtblPalletAuto As clsDrtblPalletAuto = Nothing

       Try


           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
               "[fldPalletAutoQTY], " & _
               "[fldPalletAutoMinSize], " & _
               "[fldPalletAutoMaxSize], " & _
               "[fldPalletAutoSpeciesID], " & _
               "[fldPalletAutoCompleted] " & _
               "FROM [tblPalletAuto]"

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)


               'Fill the dataset
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   Using dttblPalletAuto As New clsDttblPalletAuto
                       ' Only the first row is kept and the rest are ignored. With no WHERE or
                       ' ORDER BY, which row comes first is up to the server.
                       sdaAdapter.Fill(dttblPalletAuto)

                       'Make sure we got one record
                       If dttblPalletAuto.Rows.Count > 0 Then

                           'Return the row
                           drtblPalletAuto = dttblPalletAuto.Rows(0)
                       End If
                   End Using
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try

       ' Nothing when the table has no rows.
       Return drtblPalletAuto
   End Function

   'GetDataRow
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataRow
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record information for a particular record 
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDrtblPalletAuto
       ' Returns the first row that equals all of the parameters, or Nothing when no row matches.
       ' It runs on the caller's connection.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Dim drtblPalletAuto As clsDrtblPalletAuto = Nothing

       Try


           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
               "[fldPalletAutoQTY], " & _
               "[fldPalletAutoMinSize], " & _
               "[fldPalletAutoMaxSize], " & _
               "[fldPalletAutoSpeciesID], " & _
               "[fldPalletAutoCompleted] " & _
               "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               ' The parameter name minus its @ must be a column name of tblPalletAuto.
               colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
           Next
           If colWheres.Count > 0 Then
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

               'Add any parameters
               scCommand.Parameters.AddRange(aspParams)

               'Fill the dataset
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   Using dttblPalletAuto As New clsDttblPalletAuto
                       ' There is no ORDER BY, so when several rows match, which one comes first
                       ' is up to the server.
                       sdaAdapter.Fill(dttblPalletAuto)

                       'Make sure we got one record
                       If dttblPalletAuto.Rows.Count > 0 Then

                           'Return the row
                           drtblPalletAuto = dttblPalletAuto.Rows(0)
                       End If
                   End Using
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try

       ' Nothing when no row matches.
       Return drtblPalletAuto
   End Function

   'GetDataRowLike
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataRowLike
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record information for a particular record with LIKE usage for strings
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDrtblPalletAuto
       ' Returns the first row matching all parameters, using LIKE for string values. It runs on
       ' the caller's connection.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Dim drtblPalletAuto As clsDrtblPalletAuto = Nothing

       Try

           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
               "[fldPalletAutoQTY], " & _
               "[fldPalletAutoMinSize], " & _
               "[fldPalletAutoMaxSize], " & _
               "[fldPalletAutoSpeciesID], " & _
               "[fldPalletAutoCompleted] " & _
               "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               ' Only a String value gets LIKE. A pattern such as 'A%' can match several rows,
               ' and only the first is returned.
               If TypeOf spParam.Value Is String Then
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
               Else
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
               End If
           Next
           If colWheres.Count > 0 Then
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

               'Add any parameters
               scCommand.Parameters.AddRange(aspParams)

               'Fill the dataset
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   Using dttblPalletAuto As New clsDttblPalletAuto
                       ' There is no ORDER BY, so which matching row comes first is up to the
                       ' server.
                       sdaAdapter.Fill(dttblPalletAuto)

                       'Make sure we got one record
                       If dttblPalletAuto.Rows.Count > 0 Then

                           'Return the row
                           drtblPalletAuto = dttblPalletAuto.Rows(0)
                       End If
                   End Using
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try

       ' Nothing when no row matches.
       Return drtblPalletAuto
   End Function

   'GetDataTable
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataTable
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record data for all records in a datatable
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDttblPalletAuto
       ' Returns every row of tblPalletAuto in a typed table, using the caller's connection
       ' without opening or closing it.
       Dim strSQL As String

       Try

           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)


               'Fill the datatable
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   GetDataTable = New clsDttblPalletAuto
                   ' Fill opens a closed connection just for this call, and leaves an open one
                   ' open.
                   sdaAdapter.Fill(GetDataTable)
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetDataTableSort
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataTableSort
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record data for all records in a datatable
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDttblPalletAuto
       ' Returns every row, sorted by a checked ORDER BY, using the caller's connection.
       Dim strSQL As String

       Try

           'Only allow column names, directions and separators in the ORDER BY
           If Not IsSafeOrderBy(strOrderBy) Then
               ' This is thrown before any query runs, then wrapped by the catch below.
               Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
           End If

           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"
           If Not String.IsNullOrWhiteSpace(strOrderBy) Then
               strSQL += " ORDER BY " & strOrderBy
           End If

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)


               'Fill the datatable
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   GetDataTableSort = New clsDttblPalletAuto
                   ' Fill opens a closed connection just for this call, and leaves an open one
                   ' open.
                   sdaAdapter.Fill(GetDataTableSort)
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetDataTable
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataTable
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record data for all records in a datatable
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDttblPalletAuto
       ' Returns every row equal to all of the parameters, using the caller's connection. With no
       ' parameters it returns all rows.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try


           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               ' The parameter name minus its @ must be a column name of tblPalletAuto.
               colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
           Next
           If colWheres.Count > 0 Then
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

               'Add any parameters
               scCommand.Parameters.AddRange(aspParams)

               'Fill the dataset
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   GetDataTable = New clsDttblPalletAuto
                   sdaAdapter.Fill(GetDataTable)
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetDataTableSort
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataTableSort
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record data for all records in a datatable
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDttblPalletAuto
       ' Filters by exact match on all parameters, then sorts by a checked ORDER BY, using the
       ' caller's connection.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try

           'Only allow column names, directions and separators in the ORDER BY
           If Not IsSafeOrderBy(strOrderBy) Then
               ' This is thrown before any query runs, then wrapped by the catch below.
               Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
           End If

           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If

               colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
           Next
           If colWheres.Count > 0 Then
               ' The WHERE must be appended before the ORDER BY that follows.
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Add the ORDER BY (if needed)
           If Not String.IsNullOrWhiteSpace(strOrderBy) Then
               strSQL += " ORDER BY " & strOrderBy
           End If

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

               'Add any parameters
               scCommand.Parameters.AddRange(aspParams)

               'Fill the dataset
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   GetDataTableSort = New clsDttblPalletAuto
                   sdaAdapter.Fill(GetDataTableSort)
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'GetDataTableLike
   '---------------------------------------------------------------------------------------
   ' Procedure : GetDataTableLike
   ' DateTime  : 3/30/2017 09:08
   ' Purpose   : Get record data for all records in a datatable with LIKE usage for strings
   '---------------------------------------------------------------------------------------
   Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray _
     aspParams() As SqlClient.SqlParameter) As clsDttblPalletAuto
       ' Returns every row matching all parameters, using LIKE for string values and = for the
       ' rest, on the caller's connection.
       Dim strSQL As String
       Dim colWheres As New List(Of String)
       Dim spParam As SqlClient.SqlParameter

       Try


           'Build the SQL statement to execute, starting with the base table and list of fields
           strSQL = "SELECT " & _
             "[fldPalletAutoQTY], " & _
             "[fldPalletAutoMinSize], " & _
             "[fldPalletAutoMaxSize], " & _
             "[fldPalletAutoSpeciesID], " & _
             "[fldPalletAutoCompleted] " & _
             "FROM [tblPalletAuto]"

           'Add the WHERE (if needed)
           For Each spParam In aspParams

               'Check the parameter name
               If Not spParam.ParameterName.StartsWith("@") Then
                   ' Without the @ the right-hand side would be read as a column and compared
                   ' with itself.
                   Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
               End If
               ' The choice depends on the runtime type of Value: a String gets LIKE with its own
               ' wildcards, and anything else gets =.
               If TypeOf spParam.Value Is String Then
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
               Else
                   colWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
               End If
           Next
           If colWheres.Count > 0 Then
               strSQL += " WHERE " & Join(colWheres.ToArray, " AND ")
           End If

           'Execute the command
           Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

               'Add any parameters
               scCommand.Parameters.AddRange(aspParams)

               'Fill the dataset
               Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                   'Fill datatable
                   GetDataTableLike = New clsDttblPalletAuto
                   sdaAdapter.Fill(GetDataTableLike)
               End Using
           End Using
       Catch thrExc As Threading.ThreadAbortException
           'Pass this one through
           Throw
       Catch excError As Exception
           Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & excError.Message, excError)
       End Try
   End Function

   'Checks that an ORDER BY clause holds only column names, sort directions and separators
   Private Shared Function IsSafeOrderBy(ByVal strOrderBy As String) As Boolean
       ' Nothing passes this check, so no ORDER BY error is raised for it here.
       If strOrderBy Is Nothing Then
           Return True
       End If
       ' Allows only word characters (letters, digits, underscore), whitespace, square brackets,
       ' commas and dots, which rules out quotes, semicolons, parentheses and dashes.
       ' "[fldPalletAutoQTY] DESC, fldPalletAutoMinSize" passes, while "fldPalletAutoQTY; DELETE"
       ' fails on the semicolon. The * also lets an empty string pass.
       Return Regex.IsMatch(strOrderBy, g_strOrderByPattern)
   End Function

End Class
