Imports Infragistics.Documents.Excel
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblBoatSplits

#Region " CheckedOrderBy "

        ''' <summary>
        ''' Ensures that a sort order holds only column names, brackets, dots, commas, spaces and sort keywords
        ''' </summary>
        ''' <param name="strOrderBy">Is the sort order to be checked</param>
        ''' <returns>The checked sort order</returns>
        Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String
            ' Only letters, digits, underscores, brackets, dots, commas and whitespace pass, so
            ' "[fldGraderBin] DESC, fldWeight" is accepted while "LEN(fldGraderBin)" fails on its
            ' parentheses. A null order is tested as an empty string, and because the pattern
            ' needs at least one character, a null or empty order is rejected too.
            If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                ' The message carries the rejected text, and callers receive it wrapped in the
                ' ApplicationException of the method that was building the query.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
            ' The order comes back unchanged; the check only accepts or rejects it and never
            ' rewrites column names or keywords.
            Return strOrderBy
        End Function

#End Region

#Region " GetDataSetLike "

        ''' <summary>
        ''' Overloads the GetDataSetLike method - Enables data to be returned based on the user specifying
        ''' SQL parameter values, using LIKE for string values and combining the conditions with AND.
        ''' </summary>
        ''' <param name="scConnection">
        ''' Is the declared and instantiated SqlConnection to be used
        ''' </param>
        ''' <param name="stTransaction">
        ''' Is the declared and instantiated SqlTransaction to be used
        ''' </param>
        ''' <param name="aspParams">
        ''' Contains the SQL parameters to be used
        ''' </param>
        ''' <returns>
        ''' DstblBoatSplits - Contains the returned data based on the SQL parameters supplied
        ''' </returns>
        Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                                   ByVal stTransaction As SqlTransaction, _
                                                   ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatSplits

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"


                ' Every name is checked before the command is built, so one bad parameter stops
                ' the query before anything is sent to the server.
                For Each aspParam In aspParams
                    ' The parameter name doubles as the column name: "@fldBoatID" filters on
                    ' [fldBoatID], so each name must be "@" followed by an existing column of
                    ' tblBoatSplits.
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        ' String values are matched with LIKE and the caller supplies any
                        ' wildcards. A value of "A%" for "@fldGraderBin" matches every bin
                        ' starting with A, while "A" alone matches only A. Values of other types,
                        ' such as a Guid or a number, are compared with "=".
                        If TypeOf aspParam.Value Is String Then
                            ' Trim removes every "@" at either end of the name, not only the
                            ' leading one.
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                        Else
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                        End If
                    End If
                Next

                ' With no parameters no WHERE clause is added and every row of the table is
                ' returned.
                If astrWhere.Count > 0 Then
                    ' Conditions are joined with AND, so a row must meet all of them. Two
                    ' parameters give "WHERE [a] LIKE @a AND [b] = @b".
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                ' When the connection has a local transaction pending, stTransaction must be that
                ' transaction. With no transaction on the connection it can be Nothing.
                Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)

                    ' The parameters stay in this command's collection, so the same SqlParameter
                    ' objects cannot be added to another command; new ones are needed for each
                    ' call.
                    scCommand.Parameters.AddRange(aspParams)

                    ' If the connection is closed, Fill opens it and closes it again afterwards. A
                    ' connection that is already open is left open.
                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Create instance of DstblBoatSplits than can be used to store the returned data
                        Dim dsDataSet As New clsDstblBoatSplits
                        'Fill the DstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        ' The data set keeps its own rows, so disposing the adapter and the
                        ' command on the way out does not empty it.
                        Return dsDataSet

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                ' A thread abort is passed on as it is rather than wrapped, so code watching for
                ' it still sees its own exception type.
                Throw

            Catch Ex As Exception
                ' All other errors, including a failed parameter name check above, reach the
                ' caller as an ApplicationException with the original kept as the inner exception.
                Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Function

#End Region

#Region " GetDataSetLikeSort "

        ''' <summary>
        ''' Returns data based on the SQL parameter values supplied, using LIKE for string values, sorted by the given order
        ''' </summary>
        ''' <param name="strOrderBy">Is the sort order to be used</param>
        ''' <param name="scConnection">Is the declared and instantiated SqlConnection to be used</param>
        ''' <param name="stTransaction">Is the declared and instantiated SqlTransaction to be used</param>
        ''' <param name="aspParams">Contains the SQL parameters to be used</param>
        ''' <returns>
        ''' DstblBoatSplits - Contains the returned data based on the SQL parameters supplied
        ''' </returns>
        Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                                       ByVal scConnection As SqlConnection, _
                                                       ByVal stTransaction As SqlTransaction, _
                                                       ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatSplits

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                ' The same rules as GetDataSetLike apply: each name is "@" plus a column name,
                ' strings use LIKE, and all conditions must hold.
                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        If TypeOf aspParam.Value Is String Then
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                        Else
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                        End If
                    End If
                Next

                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                ' The order is checked after the WHERE clause is built. A null, empty or rejected
                ' order throws here, before any command is created, and the catch below wraps it.
                strSql &= " ORDER BY " & CheckedOrderBy(strOrderBy)

                Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)

                    ' From here on these parameter objects belong to this command and cannot be
                    ' reused in another one.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Create instance of DstblBoatSplits than can be used to store the returned data
                        Dim dsDataSet As New clsDstblBoatSplits
                        'Fill the DstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        Return dsDataSet

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Function

#End Region

#Region " GetDataSet "

        ''' <summary>
        ''' Uses an existing and open TransactionConnection to return a DstblBoatSplits using its primary key
        ''' </summary>
        ''' <param name="scConnection">
        ''' Is the declared and instantiated SqlTransactionConnection that is to be used
        ''' </param>
        ''' <param name="stTransaction">
        ''' Is the declared and instantiated SqlTransaction to be used
        ''' </param>
        ''' <returns>
        ''' DstblBoatSplits - Contains the returned data
        ''' </returns>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                                    ByVal stTransaction As SqlTransaction, _
                                                    ByVal guidfldBoatSplitID As System.Guid) _
                                                    As clsDstblBoatSplits

            Try
                Dim strSql As String

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] " & _
                         "WHERE [fldBoatSplitID] = @fldBoatSplitID"

                ' As with the other methods that take a connection, stTransaction must match any
                ' transaction pending on scConnection.
                Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)

                    ' An unknown key is not an error; the table simply comes back with no rows.
                    scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)

                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Create instance of DstblBoatSplits than can be used to store the returned data
                        Dim dsDataSet As New clsDstblBoatSplits

                        'Fill the DstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        'Return the filled DstblBoatSplits instance
                        Return dsDataSet

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Function

#End Region

#Region " GetRecord "

        ''' <summary>
        ''' Functionality to fill an instance of clsDstblBoatSplits using a supplied SqlConnection
        ''' </summary>
        ''' <param name="scConnection">
        ''' Is the declared and instantiated SqlConnection that is to be used
        ''' </param>
        ''' <param name="stTransaction">
        ''' Is the declared and instantiated SqlTransaction to be used
        ''' </param>
        ''' <returns>
        ''' clsDstblBoatSplits - Contains the returned data
        ''' </returns>
        Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal guidfldBoatSplitID As System.Guid) _
                                            As clsDstblBoatSplits

            Try
                Dim strSql As String

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] " & _
                        "WHERE [fldBoatSplitID] = @fldBoatSplitID"

                Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)

                    ' As in GetDataSet, a key with no matching record gives an empty table, so the
                    ' row count is checked before the first row is read.
                    scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)

                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Create instance of clsDstblBoatSplits than can be used to store the returned data
                        Dim dsDataSet As New clsDstblBoatSplits

                        'Fill the clsDstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        'Return the filled DstblBoatSplits instance
                        Return dsDataSet

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Function

        ''' <summary>
        ''' Overloads GetRecord. Retrieves a filled and populated instance of clsDstblBoatSplits
        ''' </summary>
        ''' <param name="scConnection">Is the declared and instantiated SqlTransactionConnection that is to be used</param>
        ''' <param name="stTransaction">Is the declared and instantiated SqlTransaction to be used</param>
        ''' <param name="aspParams">Is the SQL parameters to be used</param>
        ''' <returns>
        ''' clsDstblBoatSplits - Contains the returned data
        ''' </returns>
        Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                                    ByVal stTransaction As SqlTransaction, _
                                                    ByVal ParamArray aspParams() As SqlParameter) _
                                                    As clsDstblBoatSplits

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        ' Unlike the Like methods, every value here is compared with "=", strings
                        ' included, so "A%" matches only the literal text "A%".
                        astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                Next

                ' No parameters means no filter, and the whole table is returned.
                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)

                    ' These parameter objects stay attached to this command and cannot be added to
                    ' another command afterwards.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Create instance of clsDstblBoatSplits than can be used to store the returned data
                        Dim dsDataSet As New clsDstblBoatSplits

                        'Fill the clsDstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        'Return the filled DstblBoatSplits instance
                        Return dsDataSet

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Function

#End Region

#Region " GetRecordLike "

        ''' <summary>
        ''' Retrieves a filled instance of clsDstblBoatSplits, using LIKE for string parameter values
        ''' </summary>
        ''' <param name="scConnection">Is the declared and instantiated SqlTransactionConnection that is to be used</param>
        ''' <param name="stTransaction">Is the declared and instantiated SqlTransaction to be used</param>
        ''' <param name="aspParams">Is the SQL parameters to be used</param>
        ''' <returns>
        ''' clsDstblBoatSplits - Contains the returned data
        ''' </returns>
        Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                                                    ByVal stTransaction As SqlTransaction, _
                                                    ByVal ParamArray aspParams() As SqlParameter) _
                                                    As clsDstblBoatSplits

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        ' Strings use LIKE with any wildcards the caller supplies; every other
                        ' value type uses "=".
                        If TypeOf aspParam.Value Is String Then
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                        Else
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                        End If
                    End If
                Next

                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Create instance of clsDstblBoatSplits than can be used to store the returned data
                        Dim dsDataSet As New clsDstblBoatSplits

                        'Fill the clsDstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        'Return the filled DstblBoatSplits instance
                        Return dsDataSet

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.GetRecord: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Function

#End Region

#Region " Fill "

        ''' <summary>
        ''' clsDbtblBoatSplits.Fill()
        ''' Enables the DstblBoatSplits to be filled with all the records from tblBoatSplits
        ''' </summary>
        ''' <param name="dsDataSet">
        ''' Is the declared and instantiated clsDstblBoatSplits
        ''' </param>
        Friend Shared Sub Fill(ByVal dsDataSet As DataSet)

            Try
                Dim strSql As String
                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                ' Each call opens its own connection from g_strConnectionString, so it does not
                ' take part in a SqlTransaction the caller holds on another connection.
                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)

                        ' Rows are added to the table named tblBoatSplits in the given data set.
                        ' Rows already there are not cleared first, so the caller empties the
                        ' table when a fresh result is wanted.
                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    ' On an error this line is skipped, and the end of the Using block closes the
                    ' connection instead.
                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " FillSort "

        ''' <summary>
        ''' Enables the DstblBoatSplits to be filled with all the records from tblBoatSplits, sorted by the given order
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="strOrderBy">Is the sort order to be used</param>
        Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                             ByVal strOrderBy As String)

            Try
                Dim strSql As String
                ' The order is checked while the query text is built, so a rejected order throws
                ' before a connection is opened.
                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] ORDER BY " & CheckedOrderBy(strOrderBy)

                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)

                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " Fill (DataSet, SqlParameter())"

        ''' <summary>
        ''' Fills the DstblBoatSplits with the records matching the SQL parameters supplied
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="aspParams">Contains the SQL parameters to be used</param>
        Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                                         ByVal ParamArray aspParams() As SqlParameter)

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                ' Names must be "@" plus a column name, and every value, strings included, is
                ' compared with "=".
                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                Next

                ' With an empty parameter list this fills the whole table, the same as
                ' Fill(dsDataSet).
                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)
                        ' These parameter objects cannot be reused in another command once they
                        ' are added here.
                        scCommand.Parameters.AddRange(aspParams)

                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " FillSort (DataSet, String, SqlParameter())"

        ''' <summary>
        ''' Fills the DstblBoatSplits with the records matching the SQL parameters supplied, sorted by the given order
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="strOrderBy">Is the sort order to be used</param>
        ''' <param name="aspParams">Contains the SQL parameters to be used</param>
        Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                             ByVal strOrderBy As String, _
                                             ByVal ParamArray aspParams() As SqlParameter)

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                Next

                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                ' The ORDER BY follows the WHERE clause. The check runs before the connection
                ' opens, so a rejected order never reaches the server.
                strSql &= " ORDER BY " & CheckedOrderBy(strOrderBy)

                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)
                        scCommand.Parameters.AddRange(aspParams)

                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " FillLike (DataSet, SqlParameter())"

        ''' <summary>
        ''' Fills the DstblBoatSplits with the records matching the SQL parameters supplied, using LIKE for string values
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="aspParams">Contains the SQL parameters to be used</param>
        Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, _
                                             ByVal ParamArray aspParams() As SqlParameter)

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        ' Strings use LIKE with caller-supplied wildcards; other values use "=".
                        If TypeOf aspParam.Value Is String Then
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                        Else
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                        End If
                    End If
                Next

                ' With no parameters the whole table is filled.
                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)
                        scCommand.Parameters.AddRange(aspParams)

                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " FillLikeSort (DataSet, String, SqlParameter())"

        ''' <summary>
        ''' Fills the DstblBoatSplits with the records matching the SQL parameters supplied, using LIKE for string values,
        ''' sorted by the given order
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="strOrderBy">Is the sort order to be used</param>
        ''' <param name="aspParams">Contains the SQL parameters to be used</param>
        Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
                                                 ByVal strOrderBy As String, _
                                                 ByVal ParamArray aspParams() As SqlParameter)

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        ' Strings use LIKE with caller-supplied wildcards; other values use "=",
                        ' and all conditions must hold.
                        If TypeOf aspParam.Value Is String Then
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                        Else
                            astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                        End If
                    End If
                Next

                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                ' The sort order is checked before the connection opens, and a null or empty order
                ' is rejected.
                strSql &= " ORDER BY " & CheckedOrderBy(strOrderBy)

                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)
                        scCommand.Parameters.AddRange(aspParams)

                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " Fill (DataSet, 'guidfldBoatSplitID')"

        ''' <summary>
        ''' clsDbtblBoatSplits.Fill(vDstblBoatSplits, fldBoatSplitID)
        ''' This is a function that can be used to populate an instance of clsDstblBoatSplits with data
        ''' </summary>
        ''' <param name="dsDataSet">
        ''' Is a declared and instantiate clsDstblBoatSplits that the data is retrieved into
        ''' </param>
        ''' <param name="guidfldBoatSplitID">
        ''' Is the primary key of the record
        ''' </param>
        Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                                         ByVal guidfldBoatSplitID As System.Guid)

            Try
                Dim strSql As String
                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] " & _
                         "WHERE [fldBoatSplitID] = @fldBoatSplitID"

                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)
                        ' An unknown key adds no rows and raises no error.
                        scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)

                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " FillSort (DataSet, String, 'guidfldBoatSplitID')"

        ''' <summary>
        ''' Populates an instance of clsDstblBoatSplits with the record of the given primary key, sorted by the given order
        ''' </summary>
        ''' <param name="dsDataSet">Is a declared and instantiate clsDstblBoatSplits that the data is retrieved into</param>
        ''' <param name="strOrderBy">Is the sort order to be used</param>
        ''' <param name="guidfldBoatSplitID">Is the primary key of the record</param>
        Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                             ByVal strOrderBy As String, _
                                             ByVal guidfldBoatSplitID As System.Guid)

            Try
                Dim strSql As String
                ' The order is still checked here, so even this single-key fill needs a non-empty
                ' order that passes CheckedOrderBy.
                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] " & _
                         "WHERE [fldBoatSplitID] = @fldBoatSplitID ORDER BY " & CheckedOrderBy(strOrderBy)

                Using scConnection As New SqlConnection(g_strConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSql, scConnection)
                        scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)

                        Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                            'Fill the DstblBoatSplits instance
                            sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                        End Using

                    End Using

                    scConnection.Close()

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " Fill(DataSet, SqlConnection)"

        ''' <summary>
        ''' Fills the DstblBoatSplits with all the records from tblBoatSplits using a supplied open SqlConnection
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="scConnection">Is the declared and instantiated SqlConnection to be used</param>
        Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                                         ByVal scConnection As SqlConnection)

            Try
                Dim strSql As String
                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                ' No transaction is given to this command, so it fails if the caller's connection
                ' has a local transaction pending.
                Using scCommand As New SqlCommand(strSql, scConnection)

                    ' If the connection is closed, Fill opens and closes it. The connection itself
                    ' is never disposed here, because it belongs to the caller.
                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Fill the DstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " FillSort(DataSet, String, SqlConnection)"

        ''' <summary>
        ''' Fills the DstblBoatSplits with all the records from tblBoatSplits using a supplied open SqlConnection,
        ''' sorted by the given order
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="strOrderBy">Is the sort order to be used</param>
        ''' <param name="scConnection">Is the declared and instantiated SqlConnection to be used</param>
        Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                                             ByVal strOrderBy As String, _
                                             ByVal scConnection As SqlConnection)

            Try
                Dim strSql As String
                ' The order is checked before the command is created, and a null or empty order is
                ' rejected.
                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits] ORDER BY " & CheckedOrderBy(strOrderBy)

                ' No transaction is given to this command, so the caller's connection must not
                ' have a local transaction pending.
                Using scCommand As New SqlCommand(strSql, scConnection)

                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Fill the DstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

#Region " Fill(DataSet, SqlConnection, SqlParameter())"

        ''' <summary>
        ''' Fills the DstblBoatSplits with the records matching the SQL parameters supplied, using a supplied open SqlConnection
        ''' </summary>
        ''' <param name="dsDataSet">Is the declared and instantiated clsDstblBoatSplits</param>
        ''' <param name="scConnection">Is the declared and instantiated SqlConnection to be used</param>
        ''' <param name="aspParams">Contains the SQL parameters to be used</param>
        Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                                         ByVal scConnection As SqlConnection, _
                                         ByVal ParamArray aspParams() As SqlParameter)

            Try
                Dim strSql As String
                Dim aspParam As SqlParameter
                Dim astrWhere As New List(Of String)

                strSql = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] FROM [tblBoatSplits]"

                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        ' Every value, strings included, is compared with "=", and the name
                        ' without its "@" must be a column of tblBoatSplits.
                        astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                Next

                If astrWhere.Count > 0 Then
                    strSql &= " WHERE " & Join(astrWhere.ToArray, " AND ")
                End If

                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' The parameters stay with this command, so the same objects cannot be passed
                    ' to another call.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)
                        'Fill the DstblBoatSplits instance
                        sdaDataAdaptor.Fill(dsDataSet, "tblBoatSplits")

                    End Using

                End Using

            Catch Ex As System.Threading.ThreadAbortException
                Throw

            Catch Ex As Exception
                'An error has occurred, throw an ApplicationException back to the caller
                Throw New ApplicationException("clsDbtblBoatSplits.Fill: Error retrieving data from table ""tblBoatSplits"": " & Ex.Message, Ex)

            End Try

        End Sub

#End Region

End Class
