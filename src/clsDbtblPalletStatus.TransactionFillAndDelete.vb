' Loads rows of the tblPalletStatus table into a DataSet, deletes rows from it, and builds the
' SqlParameter objects that the parameter-driven overloads take. Each Fill, FillSort, FillLike and
' FillLikeSort overload builds a SELECT of the two columns, may add a WHERE clause from a key or
' from parameters and an ORDER BY from caller text, then hands the command to a SqlDataAdapter
' that loads into the DataSet table named tblPalletStatus, the same name the nested typed table
' gives itself. In the parameter overloads each parameter name, minus its '@', doubles as the
' column name, so the Param helpers decide which columns are filtered. Overloads that take a
' connection run on the caller's connection and, where given, its transaction; the Delete
' overloads without one open and close their own connection from g_strConnectionString, outside
' any caller transaction. Failures surface as ApplicationException wrapping the original error.
Partial Friend NotInheritable Class clsDbtblPalletStatus

    ' Define in DataClass
    Partial Friend Class clsDttblPalletStatus
        Inherits Data.TypedTableBase(Of clsDrtblPalletStatus)

        ' ******************************************************************************
        '   
        '   Purpose:
        '   
        '   Constructor.
        '   
        ' Change Control:
        '
        '******************************************************************************
        Public Sub New()
            MyBase.New()
            ' The name matches the source table string every Fill overload passes to
            ' SqlDataAdapter.Fill, so when an instance of this table is already in the DataSet the
            ' adapter loads rows into it instead of adding a separate untyped table.
            Me.TableName = "tblPalletStatus"
            ' InitClass runs between BeginInit and EndInit, so the table's setup happens inside
            ' one initialization block that is completed at EndInit.
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' One DataColumn field for each of the two columns the SELECT statements below return.
        ''' </summary>
        Private m_dcPalletStatus As Data.DataColumn
        Private m_dcPalletstatusDescription As Data.DataColumn

        ''' <summary>
        ''' All four events share the tblPalletStatusRowChangeEventHandler delegate type, so one
        ''' handler method can subscribe to any of them.
        ''' </summary>
        Public Event tblPalletStatusRowChanging As tblPalletStatusRowChangeEventHandler
        Public Event tblPalletStatusRowChanged As tblPalletStatusRowChangeEventHandler
        Public Event tblPalletStatusRowDeleting As tblPalletStatusRowChangeEventHandler
        Public Event tblPalletStatusRowDeleted As tblPalletStatusRowChangeEventHandler

    End Class

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with matched data based on the parameters.
    '   
    ' Change Control:
    '
    ' 12/6/2014 CR1046: Allow SearchComboBox to match values contained in glossary.
    '
    '******************************************************************************
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' The Try also covers the name check below, so the ApplicationException thrown for a name
        ' without '@' is caught by the general handler and rethrown wrapped in a second
        ' ApplicationException whose message starts with "clsDbtblPalletStatus.Fill".
        Try
            ' Add a select command identifying data to be added to table -
            ' Use "LIKE" for strings. -
            ' Setting parameters is the code developer's responsibility -

            ' Start change

            ' V:3.0.2111.0001 -
            ' Also, provided examples for different situations. -
            '
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            ' Holds one condition per parameter, in the order the parameters were passed; they
            ' become the WHERE clause joined with AND.
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            ' Example: passing LikeParamPalletstatusDescription("ok") then ParamPalletStatus(2)
            ' yields "... WHERE [PalletstatusDescription] LIKE @PalletstatusDescription AND
            ' [PalletStatus] = @PalletStatus", with the values bound as parameters rather than
            ' written into the text.
            For Each aspParam In aspParams
                ' The name must carry the '@' because the same text serves both as the SQL
                ' placeholder and, with '@' removed, as the column name.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                ' The operator depends on the runtime type of Value: a String gets LIKE, while an
                ' Integer, DBNull.Value or any other type gets "=", so a string parameter here is
                ' matched as a pattern even if it holds no wildcard.
                If TypeOf aspParam.Value Is String Then
                    ' Trim removes '@' from both ends, so "@PalletStatus" becomes
                    ' "[PalletStatus]"; the rest of the name goes into the SQL text as given, so
                    ' it has to be a column of tblPalletStatus or the query fails.
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aspParam.ParameterName)
                Else
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
                End If
            Next

            ' With no parameters the list is empty, no WHERE is added and every row of the table
            ' is loaded.
            If aList.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, which places " AND " between
                ' conditions but not before the first or after the last.
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If
            ' End change

            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                ' The caller's own parameter objects are attached to this command; SqlClient lets
                ' a SqlParameter belong to only one parameter collection, so each call needs fresh
                ' instances such as those the Param helpers return.
                scSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    ' Rows are added to the DataSet table named tblPalletStatus, which is created
                    ' if absent; existing rows stay, so repeated calls accumulate unless a primary
                    ' key lets the adapter refresh matching rows. The adapter opens the connection
                    ' if it is closed and closes it again afterwards.
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message names Fill whichever overload failed; the original exception is kept as
            ' InnerException.
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with matched data based on the parameters.
    '   
    ' Change Control:
    '
    ' 12/6/2014 CR1046: Allow SearchComboBox to match values contained in glossary.
    '
    '******************************************************************************
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Builds the same WHERE clause as FillLike, LIKE for String values and "=" otherwise, then
        ' appends the caller's sort.
        Try
            ' Add a select command identifying data to be added to table -
            ' Use "LIKE" for strings. -
            ' Setting parameters is the code developer's responsibility -

            ' Start change

            ' V:3.0.2111.0001 -
            ' Also, provided examples for different situations. -
            '
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            ' Each parameter adds one condition, after the same leading '@' check as in FillLike.
            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                If TypeOf aspParam.Value Is String Then
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aspParam.ParameterName)
                Else
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
                End If
            Next

            ' Without parameters the sort follows the FROM clause directly, ordering the whole
            ' table.
            If aList.Count > 0 Then
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If

            ' strOrderBy is written into the SQL text as given after the WHERE clause, for example
            ' "PalletstatusDescription DESC"; it must be a valid ORDER BY list, and an empty
            ' string leaves a bare "ORDER BY" that makes the query fail.
            strSql = strSql + " ORDER BY " + strOrderBy
            ' End change

            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                scSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    ' New rows arrive in the ORDER BY sequence and are appended after any rows the
                    ' table already holds.
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with data.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletStatus As Integer)
        ' Loads the rows whose PalletStatus equals the given value, on the caller's connection and
        ' without a transaction.
        Try
            Dim strSql As String = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"
            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                ' AddWithValue infers the SQL type from the Integer argument, giving an Int
                ' parameter like the one ParamPalletStatus builds.
                scSelect.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    ' If no row matches, nothing is added and no error is raised.
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with data.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletStatus As Integer)
        Try
            ' The sort text follows the fixed key filter, so it orders only the rows matching
            ' intPalletStatus.
            Dim strSql As String = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus ORDER BY " + strOrderBy
            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                scSelect.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with data.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
        Try
            ' Loads every row of the table, with no filter.
            Dim strSql As String = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"
            ' The command is enlisted in stTransaction; SqlClient requires a command on a
            ' connection with a pending transaction to carry that transaction, so it must belong
            ' to scConnection, which is already open because a transaction exists only on an open
            ' connection.
            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with data.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
        Try
            ' Same unfiltered load inside the transaction, ordered by strOrderBy, e.g.
            ' "PalletStatus" for ascending keys.
            Dim strSql As String = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] ORDER BY " + strOrderBy
            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with data.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Unlike FillLike, this overload always uses "=", so a string parameter is compared
        ' exactly; a pattern from LikeParamPalletstatusDescription would be compared as literal
        ' text, brackets and percent signs included.
        Try
            ' Add a select command identifying data to be added to table -
            ' This version uses parameters only -
            ' Setting parameters is the code developer's responsibility -

            ' Start change
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            ' Example: ParamPalletStatus(3) alone gives "... WHERE [PalletStatus] =
            ' @PalletStatus".
            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                ' Every parameter, whatever the type of its Value, becomes an equality test on the
                ' column named after it.
                aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
            Next

            ' No parameters means no WHERE, so the call loads the same rows as the unfiltered
            ' transactional Fill.
            If aList.Count > 0 Then
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If
            ' End change

            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' As in FillLike, the parameter objects join this command's collection and cannot
                ' be added to another command afterwards.
                scSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with data.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Equality filter as in the transactional parameter Fill, followed by the caller's sort,
        ' all inside stTransaction.
        Try
            ' Add a select command identifying data to be added to table -
            ' This version uses parameters only -
            ' Setting parameters is the code developer's responsibility -

            ' Start change
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
            Next

            If aList.Count > 0 Then
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If

            ' The sort goes after the WHERE clause, or straight after the FROM clause when no
            ' parameters were given.
            strSql = strSql + " ORDER BY " + strOrderBy
            ' End change

            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with matched data based on the parameters.
    '   
    ' Change Control:
    '
    ' 12/6/2014 CR1046: Allow SearchComboBox to match values contained in glossary.
    '
    '******************************************************************************
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Same LIKE-for-strings rule as the first FillLike, but the command runs inside
        ' stTransaction, so it also sees rows that transaction has changed but not yet committed.
        Try
            ' Add a select command identifying data to be added to table -
            ' Use "LIKE" for strings. -
            ' Setting parameters is the code developer's responsibility -

            ' Start change
            ' V:3.0.2111.0001 -
            ' Also, provided examples for different situations. -
            '
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                ' Example: a Value of "A%" gives a LIKE test matching descriptions that start with
                ' A, while a Value of 5 gives an exact "=" test.
                If TypeOf aspParam.Value Is String Then
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aspParam.ParameterName)
                Else
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
                End If
            Next

            If aList.Count > 0 Then
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If
            ' End change

            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with matched data based on the parameters.
    '   
    ' Change Control:
    '
    ' 12/6/2014 CR1046: Allow SearchComboBox to match values contained in glossary.
    '
    '******************************************************************************
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Combines the LIKE-for-strings filter, the caller's transaction and the caller's sort.
        Try
            ' Add a select command identifying data to be added to table -
            ' Use "LIKE" for strings. -
            ' Setting parameters is the code developer's responsibility -

            ' Start change
            ' V:3.0.2111.0001 -
            ' Also, provided examples for different situations. -
            '
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                If TypeOf aspParam.Value Is String Then
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aspParam.ParameterName)
                Else
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
                End If
            Next

            If aList.Count > 0 Then
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If

            ' As in the other sorted overloads, the ORDER BY text is appended as given and must
            ' not be empty.
            strSql = strSql + " ORDER BY " + strOrderBy
            ' End change

            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Ensures the table is filled with data.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPalletStatus As Integer)
        ' Single key lookup inside the caller's transaction; an unmatched key adds no rows and
        ' raises no error.
        Try
            Dim strSql As String = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"
            Using scSelect As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scSelect.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scSelect)
                    sdaAdapter.Fill(dsDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Fill: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Deletes row from table.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Delete(ByVal intPalletStatus As Integer)
        ' Runs on a connection of its own, so the delete commits by itself and is not part of any
        ' transaction the caller holds; on a failure the Using closes the connection before the
        ' exception is wrapped.
        Try
            Dim strSql As String = "DELETE FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                    scDelete.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                    ' The affected-row count is discarded, so deleting a key that does not exist
                    ' completes without error.
                    scDelete.ExecuteNonQuery()
                End Using
                ' Closing here ends the connection before the Using block ends; the dispose at End
                ' Using would close it as well.
                scConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Delete: Error deleting data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Deletes row from table.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' With no parameters the statement has no WHERE clause and removes every row of
        ' tblPalletStatus.
        Try
            ' Start change
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "DELETE FROM [tblPalletStatus]"

            ' The connection is opened before the names are checked, so a name without '@' fails
            ' after the open; the Using still closes the connection as the exception leaves.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                For Each aspParam In aspParams
                    If aspParam.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                    End If

                    ' Conditions are always equality, e.g. ParamPalletStatus(4) gives "DELETE FROM
                    ' [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus".
                    aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
                Next

                If aList.Count > 0 Then
                    strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
                End If
                ' End change

                Using scDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                    scDelete.Parameters.AddRange(aspParams)
                    ' The parameter objects are attached to this command, so fresh ones are needed
                    ' for any later command.
                    scDelete.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Delete: Error deleting data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Deletes row from table.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletStatus As Integer)
        ' Uses the caller's connection, which must already be open because ExecuteNonQuery does
        ' not open it, and leaves it open afterwards.
        Try
            Dim strSql As String = "DELETE FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"
            Using scDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                scDelete.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                ' The number of rows deleted is not checked, so a missing key is not reported.
                scDelete.ExecuteNonQuery()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Delete: Error deleting data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Deletes row from table.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Same WHERE rules as the parameter Delete above, including removing all rows when none
        ' are passed, but on the caller's open connection and without a transaction.
        Try
            ' Start change
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "DELETE FROM [tblPalletStatus]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
            Next

            If aList.Count > 0 Then
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If
            ' End change

            Using scDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                ' The caller's parameter objects join this command's collection before the delete
                ' runs.
                scDelete.Parameters.AddRange(aspParams)
                scDelete.ExecuteNonQuery()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Delete: Error deleting data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Deletes row from table.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPalletStatus As Integer)
        ' Runs inside stTransaction, so the deleted row stays present for other sessions'
        ' committed view until the caller commits, and returns if the caller rolls back.
        Try
            Dim strSql As String = "DELETE FROM [tblPalletStatus] WHERE [PalletStatus] = @PalletStatus"
            Using scDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scDelete.Parameters.AddWithValue("@PalletStatus", intPalletStatus)
                scDelete.ExecuteNonQuery()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Delete: Error deleting data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Deletes row from table.
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Parameter-driven delete inside the caller's transaction, with the empty case again
        ' removing every row.
        Try
            ' Start change
            Dim strSql As String
            Dim aspParam As SqlClient.SqlParameter
            Dim aList As New Collections.Generic.List(Of String)

            strSql = "DELETE FROM [tblPalletStatus]"

            ' Example: ParamPalletStatus(1) and ParamPalletstatusDescription("Old") give "...
            ' WHERE [PalletStatus] = @PalletStatus AND [PalletstatusDescription] =
            ' @PalletstatusDescription", so only rows matching both are removed.
            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aspParam.ParameterName)
                End If

                aList.Add("[" + aspParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aspParam.ParameterName)
            Next

            If aList.Count > 0 Then
                strSql = strSql + " WHERE " + Join(aList.ToArray, " AND ")
            End If
            ' End change

            Using scDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scDelete.Parameters.AddRange(aspParams)
                scDelete.ExecuteNonQuery()
            End Using
        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.Delete: Error deleting data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
    End Sub


    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    ' Create Parameters from table.
    '
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Function ParamPalletStatus(ByVal intPalletStatus As Integer) As SqlClient.SqlParameter
        ' The name is "@" plus the column name, which the parameter overloads turn into
        ' "[PalletStatus] = @PalletStatus"; setting SqlDbType to Int fixes the SQL type rather
        ' than leaving it to inference.
        Return New SqlClient.SqlParameter With {.ParameterName = "@PalletStatus", .SqlDbType = SqlDbType.Int, .Value = intPalletStatus}
    End Function
    ''' <summary>
    ''' Nothing is sent as DBNull.Value, because SqlClient treats a parameter whose Value is Nothing
    ''' as not supplied; since DBNull is not a String, the FillLike overloads compare this parameter
    ''' with "=".
    ''' </summary>
    Friend Shared Function ParamPalletstatusDescription(ByVal strPalletstatusDescription As String) As SqlClient.SqlParameter
        Dim spParam As New SqlClient.SqlParameter
        spParam.ParameterName = "@PalletstatusDescription"
        spParam.SqlDbType = SqlDbType.NVarChar
        If strPalletstatusDescription Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = strPalletstatusDescription
        End If
        Return spParam
    End Function
    ''' <summary>
    ''' The resulting Value is a String, so FillLike and FillLikeSort compare with LIKE, while the
    ''' equality-only Fill and Delete overloads would compare the column against the escaped pattern
    ''' text itself.
    ''' </summary>
    Friend Shared Function LikeParamPalletstatusDescription(ByVal strPalletstatusDescription As String) As SqlClient.SqlParameter
        ' Wraps the text in % so it matches anywhere in the description, and writes each %, _
        ' and [ in the input in brackets so it is taken literally. For example, "50%" becomes "%50[%]%".
        ' Replace is called on the argument, so Nothing raises NullReferenceException; use
        ' ParamPalletstatusDescription for a null value.
        Return New SqlClient.SqlParameter With {.ParameterName = "@PalletstatusDescription", .SqlDbType = SqlDbType.NVarChar, .Value = "%" + strPalletstatusDescription.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") + "%"}
    End Function

    ' ******************************************************************************
    '   
    '   Purpose:
    '   
    '   Returns data to fill a combobox.
    '   
    '   
    ' Change Control:
    '
    '******************************************************************************
    Friend Shared Function GetPalletStatusCombo() As DataTable
        ' Declared outside the Try so it is in scope at the Return, which is reached only after
        ' Fill has succeeded because any failure leaves through the Throw.
        Dim dtReturn As DataTable
        ' This handler catches every exception type in one place, and its message names
        ' GetComboBoxList.
        Try
            ' The multi-line string literal keeps its line break and indentation in the SQL text,
            ' which SQL Server reads as whitespace; with no ORDER BY, rows come back in whatever
            ' order the server returns them.
            Dim strSql As String =
                    "SELECT tblPalletStatus.PalletStatus, tblPalletStatus.PalletstatusDescription
                        FROM tblPalletStatus;"
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        ' A new untyped DataTable on each call, independent of any DataSet, with
                        ' its columns taken from the result set.
                        dtReturn = New DataTable
                        ' The connection is already open, so the adapter leaves it open and the
                        ' explicit Close below ends it.
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetComboBoxList: Error retrieving data from table ""tblPalletStatus"": " + ex.Message, ex)
        End Try
        Return dtReturn
    End Function

End Class
