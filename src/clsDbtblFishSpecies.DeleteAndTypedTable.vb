Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblFishSpecies

#Region " Database Functions "

    ' Overload parameter list version (Parameters have to be passed in the correct order).
    ' Delete data in table: tblFishSpecies.
    '	<aspParams>	Variable size list of sql parameters.
    ' 	Note: Always specify ParameterName property values (and make sure they include a leading at "@" sybol).
    ' 	Example usage: Delete(New SqlParameter With {.ParameterName = "@strSomeFilter", .SqlDbType = SqlDbType.NVarChar, .Value = strSomeFilter}).
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)
        ' With no parameters no WHERE clause is added, so every row in tblFishSpecies is deleted.
        ' Each parameter becomes one equality test joined with AND. For example, @FishSpeciesKg
        ' and @FishSpeciesReject give "WHERE [FishSpeciesKg] = @FishSpeciesKg AND
        ' [FishSpeciesReject] = @FishSpeciesReject".
        Try
            Dim spParam As SqlParameter
            Dim strSubClauses As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblFishSpecies]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                ' The parameter name without its "@" must be an exact column name of
                ' tblFishSpecies. Trim strips "@" from both ends, so "@FishSpeciesName" maps to
                ' [FishSpeciesName].
                For Each spParam In aspParams
                    ' Check for leading at ("@") symbol included in parameter name.
                    If spParam.ParameterName.StartsWith("@") = False Then
                        ' This throw is inside the Try, so the caller gets it wrapped in the
                        ' Delete ApplicationException, with this message as the inner exception.
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                    End If

                    ' Build the sub-clauses for the WHERE clause from the filter parameters.
                    strSubClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                Next

                ' If we have sub-clauses, add them to the filter.
                If strSubClauses.Count > 0 Then strSQL &= " WHERE " & Join(strSubClauses.ToArray(), " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' A SqlParameter can belong to only one parameter collection, so the same
                    ' parameter objects cannot be reused in another command afterwards.
                    scCommand.Parameters.AddRange(aspParams)

                    ' A parameter built from Nothing carries DBNull. "= NULL" matches no rows
                    ' under the default ANSI_NULLS setting, so such a filter deletes nothing.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown as is so that a thread abort is not wrapped in ApplicationException like
            ' other errors.
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.Delete: Error deleting data from table ""tblFishSpecies"": " &
                    ex.Message, ex)

        End Try
    End Sub

    ' Overload passed connection primary key parameter.
    ' Delete data in table: tblFishSpecies.
    '	<scConnection>	Sql connection to use.
    '	<intFishSpeciesID>	FishSpeciesID.
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
            ByVal intFishSpeciesID As Integer)

        ' The caller must pass an already open connection; this overload neither opens nor closes
        ' it. An ID with no matching record affects no rows and raises no error.
        Try
            Const strSQL As String =
                    "DELETE FROM [tblFishSpecies]" &
                    " WHERE [FishSpeciesID] = @FishSpeciesID"
            Using scCommand As SqlCommand = _
                    New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.Delete: Error deleting data from table ""tblFishSpecies"": " &
                    ex.Message, ex)

        End Try
    End Sub

    ' Overload passed connection parameter list version (Parameters have to be passed in the correct order).
    ' Delete data in table: tblFishSpecies.
    '	<scConnection>	Sql connection to use.
    '	<aspParams>	Variable size list of sql parameters.
    ' 	Note: Always specify ParameterName property values (and make sure they include a leading at "@" sybol).
    ' 	Example usage: Delete(cnnConnection, New SqlParameter With {.ParameterName = "@strSomeFilter", .SqlDbType = SqlDbType.NVarChar, .Value = strSomeFilter}).
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
            ByVal ParamArray aspParams() As SqlParameter)

        ' The caller owns the connection, which must already be open and stays open. The filter
        ' rules match the overload that opens its own connection, including deleting every row
        ' when no parameters are given.
        Try
            Dim spParam As SqlParameter
            Dim strSubClauses As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblFishSpecies]"

            For Each spParam In aspParams
                ' Check for leading at ("@") symbol included in parameter name.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Build the sub-clauses for the WHERE clause from the filter parameters.
                strSubClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If we have sub-clauses, add them to the filter.
            If strSubClauses.Count > 0 Then strSQL &= " WHERE " & Join(strSubClauses.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.Delete: Error deleting data from table ""tblFishSpecies"": " &
                    ex.Message, ex)

        End Try
    End Sub

    ' Overload passed connection and transaction primary key parameter.
    ' Delete data in table: tblFishSpecies.
    '	<scConnection>	Sql connection to use.
    '	<stTransaction>	Sql transaction to use.
    '	<intFishSpeciesID>	FishSpeciesID.
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
            ByVal stTransaction As SqlTransaction,
            ByVal intFishSpeciesID As Integer)

        ' stTransaction must belong to scConnection; the delete then commits or rolls back with
        ' that transaction.
        Try
            Const strSQL As String =
                    "DELETE FROM [tblFishSpecies]" &
                    " WHERE [FishSpeciesID] = @FishSpeciesID"
            Using scCommand As SqlCommand = _
                    New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.Delete: Error deleting data from table ""tblFishSpecies"": " &
                    ex.Message, ex)

        End Try
    End Sub

    ' Overload passed connection parameter list version(Parameters have to be passed in the correct order).
    ' Delete data in table: tblFishSpecies.
    '	<scConnection>	Sql connection to use.
    '	<stTransaction>	Sql transaction to use.
    '	<aspParams>	Variable size list of sql parameters.
    ' 	Note: Always specify ParameterName property values (and make sure they include a leading at "@" sybol).
    ' 	Example usage: Delete(cnnConnection, stTransaction, New SqlParameter With {.ParameterName = "@strSomeFilter", .SqlDbType = SqlDbType.NVarChar, .Value = strSomeFilter}).
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
            ByVal stTransaction As SqlTransaction,
            ByVal ParamArray aspParams() As SqlParameter)

        ' Runs inside stTransaction, so an empty parameter list removes the whole table only if
        ' the transaction commits.
        Try
            Dim spParam As SqlParameter
            Dim strSubClauses As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblFishSpecies]"

            For Each spParam In aspParams
                ' Check for leading at ("@") symbol included in parameter name.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Build the sub-clauses for the WHERE clause from the filter parameters.
                strSubClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If we have sub-clauses, add them to the filter.
            If strSubClauses.Count > 0 Then strSQL &= " WHERE " & Join(strSubClauses.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.Delete: Error deleting data from table ""tblFishSpecies"": " &
                    ex.Message, ex)

        End Try
    End Sub

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value.
    Friend Shared Function ParamFishSpeciesID(ByVal intFishSpeciesID As Integer) As SqlParameter
        ' The name "@FishSpeciesID" equals the column name with a leading "@", as the
        ' parameter-list Delete overloads require.
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesID"
        spParam.SqlDbType = SqlDbType.Int
        spParam.Value = intFishSpeciesID

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value.
    Friend Shared Function ParamFishSpeciesCommonName(ByVal strFishSpeciesCommonName As String) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesCommonName"
        spParam.SqlDbType = SqlDbType.NVarChar

        ' Nothing is sent as DBNull, because a parameter whose Value is Nothing counts as not
        ' supplied when the command runs.
        If strFishSpeciesCommonName Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = strFishSpeciesCommonName
        End If

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value (Adds wildcards for like comparison).
    Friend Shared Function LikeParamFishSpeciesCommonName(strFishSpeciesCommonName As String) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesCommonName"
        spParam.SqlDbType = SqlDbType.NVarChar
        ' Wraps the text for a contains match and brackets any literal percent sign, so "Cod 5%"
        ' becomes "%Cod 5[%]%". A Nothing argument throws on Replace rather than becoming DBNull.
        spParam.Value = "%" & strFishSpeciesCommonName.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value.
    Friend Shared Function ParamFishSpeciesName(ByVal strFishSpeciesName As String) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesName"
        spParam.SqlDbType = SqlDbType.NVarChar

        If strFishSpeciesName Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = strFishSpeciesName
        End If

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value (Adds wildcards for like comparison).
    Friend Shared Function LikeParamFishSpeciesName(strFishSpeciesName As String) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesName"
        spParam.SqlDbType = SqlDbType.NVarChar
        ' Same pattern as the common name: "Salmo" becomes "%Salmo%", and a Nothing argument
        ' throws.
        spParam.Value = "%" & strFishSpeciesName.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value.
    Friend Shared Function ParamFishSpeciesKg(ByVal blnFishSpeciesKg As Boolean?) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesKg"
        spParam.SqlDbType = SqlDbType.Bit

        ' An unset flag is sent as DBNull, not as False.
        If blnFishSpeciesKg Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = blnFishSpeciesKg
        End If

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value.
    Friend Shared Function ParamFishSpeciesIDMatch(ByVal intFishSpeciesIDMatch As Integer?) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesIDMatch"
        spParam.SqlDbType = SqlDbType.Int

        ' An unset match ID is sent as DBNull, not as zero.
        If intFishSpeciesIDMatch Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intFishSpeciesIDMatch
        End If

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value.
    Friend Shared Function ParamFishSpeciesReject(ByVal blnFishSpeciesReject As Boolean?) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@FishSpeciesReject"
        spParam.SqlDbType = SqlDbType.Bit

        If blnFishSpeciesReject Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = blnFishSpeciesReject
        End If

        Return spParam
    End Function

    ' Param TSQL Code Builder. Creates SQL parameters for the respective table field (column) value.
    Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp As Byte()) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@SSMA_TimeStamp"
        spParam.SqlDbType = SqlDbType.Timestamp
        ' The byte array is assigned as given, without the Nothing-to-DBNull step the other
        ' builders use.
        spParam.Value = abytSSMA_TimeStamp

        Return spParam
    End Function

    ' Create a DataTable containing ID and name for ComboBox option list.
    Friend Shared Function GetComboBoxList() As DataTable
        Dim dtDataTable As DataTable

        Try
            ' There is no ORDER BY, so the list comes back in whatever order the server returns
            ' rows.
            Const strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName] FROM [tblFishSpecies]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlCommand = _
                    New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtDataTable = New DataTable
                        ' Fetch table using a data adapter.
                        sdaAdapter.Fill(dtDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.GetComboBoxList: Error retrieving data from table ""tblFishSpecies"": " &
                    ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

#Region " Internal System Functions "

    ' Insert a record into tblFishSpecies.
    Friend Shared Sub InsertAutoKeys(ByVal drRow As DataRow)
        Try
            ' FishSpeciesID is left out because the server assigns it; the new value is read back
            ' below. SSMA_TimeStamp is not written.
            Const strSQL As String =
                    "INSERT INTO [tblFishSpecies]" &
                    " ([FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject])" &
                    " VALUES" &
                    " (@FishSpeciesCommonName, @FishSpeciesName, @FishSpeciesKg, @FishSpeciesIDMatch, @FishSpeciesReject)"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' drRow must contain all five of these columns. DBNull values in the row are
                    ' sent as NULL.
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow.Item("FishSpeciesCommonName")
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow.Item("FishSpeciesName")
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow.Item("FishSpeciesKg")
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow.Item("FishSpeciesIDMatch")
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow.Item("FishSpeciesReject")

                    scCommand.ExecuteNonQuery()
                End Using

                ' Must run on the same open connection as the INSERT, because @@Identity reports
                ' the last identity value generated in that session. Writing it into FishSpeciesID
                ' gives the caller the new key on the same row.
                Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                    drRow.Item("FishSpeciesID") = scCommand.ExecuteScalar()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.InsertAutoKeys: Error inserting record to table ""tblFishSpecies"": " &
                    ex.Message, ex)

        End Try
    End Sub

    ' Update a record in tblFishSpecies.
    Friend Shared Sub Update(ByVal drRow As DataRow)
        Try
            ' The record is matched by FishSpeciesID. If no record has that ID, nothing is updated
            ' and no error is raised, because the affected-row count is not checked.
            ' SSMA_TimeStamp is not written.
            Const strSQL As String =
                    "UPDATE [tblFishSpecies]" &
                    " SET [FishSpeciesCommonName] = @FishSpeciesCommonName, [FishSpeciesName] = @FishSpeciesName, [FishSpeciesKg] = @FishSpeciesKg, [FishSpeciesIDMatch] = @FishSpeciesIDMatch, [FishSpeciesReject] = @FishSpeciesReject" &
                    " WHERE [FishSpeciesID] = @FishSpeciesID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = drRow.Item("FishSpeciesID")
                    scCommand.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow.Item("FishSpeciesCommonName")
                    scCommand.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow.Item("FishSpeciesName")
                    scCommand.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow.Item("FishSpeciesKg")
                    scCommand.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow.Item("FishSpeciesIDMatch")
                    scCommand.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow.Item("FishSpeciesReject")

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " &
                    ex.Message, ex)

        End Try
    End Sub

#End Region ' Internal System Functions

#End Region ' Database Functions

#Region " Database Classes "

#Region " DataTable - clsDttblFishSpecies "

    ' Represents the strongly named DataTable class.
    Partial Friend Class clsDttblFishSpecies
        Inherits TypedTableBase(Of clsDrtblFishSpecies)

        ' ** New table. **
        Public Sub New()
            MyBase.New()
            Me.TableName = "tblFishSpecies"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ' ** New table copying the settings of the specified table. **
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            ' table must belong to a DataSet, because each setting is compared against
            ' table.DataSet, and a table without one throws here. Only settings that differ from
            ' the DataSet are copied. Columns are not copied by this constructor.
            Me.TableName = table.TableName

            ' Copy basic namespace, case, locale and prefix.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ' ** Serialization ctor. **
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo,
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' The base constructor restores the columns, so InitVars must run after it to bind the
            ' column fields by name.
            Me.InitVars()
        End Sub

        Public ReadOnly Property FishSpeciesIDColumn() As DataColumn
            Get
                Return Me.m_dcFishSpeciesID
            End Get
        End Property

        Public ReadOnly Property FishSpeciesCommonNameColumn() As DataColumn
            Get
                Return Me.m_dcFishSpeciesCommonName
            End Get
        End Property

        Public ReadOnly Property FishSpeciesNameColumn() As DataColumn
            Get
                Return Me.m_dcFishSpeciesName
            End Get
        End Property

        Public ReadOnly Property FishSpeciesKgColumn() As DataColumn
            Get
                Return Me.m_dcFishSpeciesKg
            End Get
        End Property

        Public ReadOnly Property FishSpeciesIDMatchColumn() As DataColumn
            Get
                Return Me.m_dcFishSpeciesIDMatch
            End Get
        End Property

        Public ReadOnly Property FishSpeciesRejectColumn() As DataColumn
            Get
                Return Me.m_dcFishSpeciesReject
            End Get
        End Property

        Public ReadOnly Property SSMA_TimeStampColumn() As DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtblFishSpecies
            Get
                Return CType(Me.Rows(index), clsDrtblFishSpecies)
            End Get
        End Property

        Public Overloads Sub AddtblFishSpeciesRow(ByVal row As clsDrtblFishSpecies)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddtblFishSpeciesRow(ByVal FishSpeciesID As Integer,
                                                       ByVal FishSpeciesCommonName As String,
                                                       ByVal FishSpeciesName As String,
                                                       ByVal FishSpeciesKg As Boolean,
                                                       ByVal FishSpeciesIDMatch As Integer,
                                                       ByVal FishSpeciesReject As Boolean) As clsDrtblFishSpecies

            Dim rowtblFishSpeciesRow As clsDrtblFishSpecies = CType(Me.NewRow, clsDrtblFishSpecies)
            ' Values are assigned by position and must follow column order. SSMA_TimeStamp, the
            ' seventh column, gets an empty byte array.
            Dim columnValuesArray() As Object = New Object() _
                {FishSpeciesID, FishSpeciesCommonName, FishSpeciesName, FishSpeciesKg, FishSpeciesIDMatch, FishSpeciesReject, New Byte() {}}
            rowtblFishSpeciesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblFishSpeciesRow)
            Return rowtblFishSpeciesRow
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblFishSpecies = CType(MyBase.Clone, clsDttblFishSpecies)

            ' Column fields belong to each instance, so the clone binds them to its own columns
            ' rather than keeping the source table's.
            cln.InitVars()

            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblFishSpecies
        End Function

        Friend Sub InitVars()

            ' Columns("name") returns Nothing for a missing column, so an absent column leaves its
            ' accessor property returning Nothing.
            Me.m_dcFishSpeciesID = MyBase.Columns("FishSpeciesID")
            Me.m_dcFishSpeciesCommonName = MyBase.Columns("FishSpeciesCommonName")
            Me.m_dcFishSpeciesName = MyBase.Columns("FishSpeciesName")
            Me.m_dcFishSpeciesKg = MyBase.Columns("FishSpeciesKg")
            Me.m_dcFishSpeciesIDMatch = MyBase.Columns("FishSpeciesIDMatch")
            Me.m_dcFishSpeciesReject = MyBase.Columns("FishSpeciesReject")
            Me.m_dcSSMA_TimeStamp = MyBase.Columns("SSMA_TimeStamp")

        End Sub

    End Class

#End Region ' DataTable - clsDttblFishSpecies

#End Region ' Database Classes

End Class
