' Builds SQL Server parameters and runs the queries that read, write and delete rows of
' tblBinDetails. It also defines a typed DataTable and typed row for the same columns. Each row is
' identified by three integers together: BinDetailsID, BinDetailsBoatID and
' BinDetailsFishSpeciesID. GetSheetBinDetailsSubform, DeleteBinDetail, InsertManualKeys and Update
' each open their own connection from g_strConnectionString and run one command. Each wraps any
' failure in an ApplicationException that names the method and keeps the original error as the
' inner exception. The typed table creates its columns in InitClass, and InitVars rebinds the
' column fields by name after cloning or deserialization, so both must use the same seven column
' names.
Imports System.Data.SqlClient
Imports System.Runtime.Serialization
Partial Friend NotInheritable Class clsDbtblBinDetails

#Region "DB Helper Methods"

    Friend Shared Function ParamBinDetailsBoatWeight(ByVal sngBinDetailsBoatWeight As Single?) As SqlParameter
        Dim sqlParam As SqlParameter = New SqlParameter
        sqlParam.ParameterName = "@BinDetailsBoatWeight"
        sqlParam.SqlDbType = SqlDbType.Real
        If Not sngBinDetailsBoatWeight.HasValue Then
            sqlParam.Value = DBNull.Value
        Else
            sqlParam.Value = sngBinDetailsBoatWeight
        End If

        Return sqlParam
    End Function

    Friend Shared Function ParamBinDetailsDate(ByVal dtBinDetailsDate As DateTime?) As SqlParameter
        Dim sqlParam As SqlParameter = New SqlParameter
        sqlParam.ParameterName = "@BinDetailsDate"
        sqlParam.SqlDbType = SqlDbType.DateTime2
        If Not dtBinDetailsDate.HasValue Then
            sqlParam.Value = DBNull.Value
        Else
            sqlParam.Value = dtBinDetailsDate
        End If

        Return sqlParam
    End Function

    '------------------------------------------------------------------------------------
    ' SSMA overload for parameters based on binary table timestamp
    '------------------------------------------------------------------------------------
    Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp As Byte()) As SqlParameter
        ' Unlike the two nullable helpers above, the byte array is assigned to Value as given, and
        ' the parameter uses the timestamp type, SQL Server's row version type.
        Dim sqlParam As SqlParameter = New SqlParameter
        sqlParam.ParameterName = "@SSMA_TimeStamp"
        sqlParam.SqlDbType = SqlDbType.Timestamp
        sqlParam.Value = abytSSMA_TimeStamp

        Return sqlParam
    End Function

#End Region


#Region "Specific Methods"

    ''' <summary>
    ''' Returns every tblBinDetails row whose BinDetailsID equals intBinNo, which is one row per
    ''' boat and species pair stored under that ID. With no match, the result is an empty table that
    ''' still has the six selected columns; SSMA_TimeStamp is not selected.
    ''' </summary>
    Friend Shared Function GetSheetBinDetailsSubform(ByVal intBinNo As Integer) As DataTable
        Try
            Dim strSql As String = "SELECT tblBinDetails.BinDetailsID, tblBinDetails.BinDetailsBoatID, tblBinDetails.BinDetailsFishSpeciesID, 
                        tblBinDetails.BinDetailsBoatCount, tblBinDetails.BinDetailsBoatWeight, tblBinDetails.BinDetailsDate
                        FROM tblBinDetails
                        WHERE (((tblBinDetails.BinDetailsID)=@BinNo));"

            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    ' This constructor infers the parameter type from the Integer value, so @BinNo
                    ' is sent as int.
                    sqlCmd.Parameters.Add(New SqlParameter("@BinNo", intBinNo))

                    Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                        GetSheetBinDetailsSubform = New DataTable
                        GetSheetBinDetailsSubform.TableName = "tblBinDetails"
                        sdaAdapter.Fill(GetSheetBinDetailsSubform)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Exception
            ' Any failure, including opening the connection, is rethrown as ApplicationException
            ' with the original as inner exception, so callers see both the method name and the
            ' provider message.
            Throw New ApplicationException("clsDbtblBinDetails.GetSheetBinDetailsSubform: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try
    End Function
#End Region

    ''insert or update
    '--------------------------------
    Friend Shared Sub InsertOrUpdate(ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer, ByVal intBinDetailsBoatCount As Integer?, ByVal sngBinDetailsBoatWeight As Single?, ByVal dtBinDetailsDate As DateTime?)
        Try
            ' GetDataRow looks up the full three-part key. A non-null row means the combination
            ' already exists, so the six-argument Update is called; otherwise Insert adds it. For
            ' example, if (5, 2, 7) is already stored, its count, weight and date are updated,
            ' while (5, 2, 8) would be inserted.
            Dim drBinDetails As DataRow = GetDataRow(intBinDetailsID, intBinDetailsBoatID, intBinDetailsFishSpeciesID)

            If Not drBinDetails Is Nothing Then
                ' update record
                Update(intBinDetailsID, intBinDetailsBoatID, intBinDetailsFishSpeciesID, intBinDetailsBoatCount, sngBinDetailsBoatWeight, dtBinDetailsDate)
            Else
                ' insert record
                Insert(intBinDetailsID, intBinDetailsBoatID, intBinDetailsFishSpeciesID, intBinDetailsBoatCount, sngBinDetailsBoatWeight, dtBinDetailsDate)
            End If
        Catch ex As Exception
            ' Errors from the lookup, Update or Insert are wrapped once more here, so the inner
            ' exception chain can hold a helper's own ApplicationException as well.
            Throw New ApplicationException("clsDbtblBinDetails.InsertOrUpdate: Error inserting record to table ""tblBinDetails"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Removes only the row matching all three key values. If no row matches, ExecuteNonQuery
    ''' affects zero rows and the method returns without error, because the affected count is not
    ''' checked.
    ''' </summary>
    Friend Shared Sub DeleteBinDetail(ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer)
        Try
            Dim strSql As String = "DELETE FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    ' AddWithValue infers int from the Integer arguments, matching the three
                    ' integer key columns.
                    sqlCmd.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    sqlCmd.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    sqlCmd.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                    sqlCmd.ExecuteNonQuery()

                End Using
                sqlConn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Delete: Error deleting data from table ""tblBinDetails"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Inserts a row taken from a DataRow and supplies all three key values explicitly. Values are
    ''' read by column name, so drRow must contain all six columns; DBNull in the count, weight or
    ''' date column is passed through and stored as NULL.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal drRow As DataRow)
        Try
            Dim strSql As String = "SET IDENTITY_INSERT [tblBin] ON; INSERT INTO [tblBinDetails] ([BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate]) VALUES (@BinDetailsID, @BinDetailsBoatID, @BinDetailsFishSpeciesID, @BinDetailsBoatCount, @BinDetailsBoatWeight, @BinDetailsDate); SET IDENTITY_INSERT [tblBin] OFF;"

            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    ' Parameters get explicit types so that DBNull values still go out as int,
                    ' real and datetime2 instead of the type being inferred from the object.
                    sqlCmd.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")
                    sqlCmd.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")
                    sqlCmd.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")
                    sqlCmd.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")
                    sqlCmd.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")
                    sqlCmd.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")

                    sqlCmd.ExecuteNonQuery()
                End Using

                sqlConn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Insert: Error inserting record to table ""tblBinDetails"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites count, weight and date for the row whose three key columns match drRow. The keys
    ''' appear only in the WHERE clause, so this overload cannot change a row's key. When no row
    ''' matches, nothing is updated and no error is raised.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As DataRow)
        Try
            Dim strSql As String = "UPDATE [tblBinDetails] SET [BinDetailsBoatCount] = @BinDetailsBoatCount, [BinDetailsBoatWeight] = @BinDetailsBoatWeight, [BinDetailsDate] = @BinDetailsDate WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    ' Reading drRow by column name returns its default version, so if the keys in
                    ' drRow were edited, the WHERE clause searches for the edited keys.
                    sqlCmd.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")
                    sqlCmd.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")
                    sqlCmd.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")
                    sqlCmd.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")
                    sqlCmd.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")
                    sqlCmd.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")

                    sqlCmd.ExecuteNonQuery()
                End Using

                sqlConn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Typed DataTable for tblBinDetails whose rows are clsDrtblBinDetails. The typed row
    ''' properties reach their data through this table's column fields, so those fields must point
    ''' at columns of this same table instance.
    ''' </summary>
    Friend Class clsDttblBinDetails
        Inherits TypedTableBase(Of clsDrtblBinDetails)

        ''' <summary>
        ''' Column references set by InitClass or InitVars; the constructor that copies another
        ''' DataTable leaves them Nothing until InitVars runs.
        ''' </summary>
        Private m_dcBinDetailsID As DataColumn
        Private m_dcBinDetailsBoatID As DataColumn
        Private m_dcBinDetailsFishSpeciesID As DataColumn
        Private m_dcBinDetailsBoatCount As DataColumn
        Private m_dcBinDetailsBoatWeight As DataColumn
        Private m_dcBinDetailsDate As DataColumn
        Private m_dcSSMA_TimeStamp As DataColumn

        Public Sub New()
            MyBase.New()
            TableName = "tblBinDetails"
            BeginInit()
            InitClass()
            EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from another DataTable but creates no columns.
        ''' CaseSensitive, Locale and Namespace are copied only where the source differs from its
        ''' DataSet; because table.DataSet is read, the source must belong to a DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()

            TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                CaseSensitive = table.CaseSensitive
            End If

            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                [Namespace] = table.Namespace
            End If
            Prefix = table.Prefix
            MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' For deserialization, the base constructor restores the columns from the serialized data,
        ''' and InitVars then binds the column fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            InitVars()
        End Sub

        Public ReadOnly Property BinDetailsIDColumn() As DataColumn
            Get
                Return m_dcBinDetailsID
            End Get
        End Property

        Public ReadOnly Property BinDetailsBoatIDColumn() As DataColumn
            Get
                Return m_dcBinDetailsBoatID
            End Get
        End Property

        Public ReadOnly Property BinDetailsFishSpeciesIDColumn() As DataColumn
            Get
                Return m_dcBinDetailsFishSpeciesID
            End Get
        End Property

        Public ReadOnly Property BinDetailsBoatCountColumn() As DataColumn
            Get
                Return m_dcBinDetailsBoatCount
            End Get
        End Property

        Public ReadOnly Property BinDetailsBoatWeightColumn() As DataColumn
            Get
                Return m_dcBinDetailsBoatWeight
            End Get
        End Property

        Public ReadOnly Property BinDetailsDateColumn() As DataColumn
            Get
                Return m_dcBinDetailsDate
            End Get
        End Property

        Public ReadOnly Property SSMA_TimeStampColumn() As DataColumn
            Get
                Return m_dcSSMA_TimeStamp
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count also counts rows marked Deleted that have not yet been accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row created by this table a
        ''' clsDrtblBinDetails.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblBinDetails
            Get
                Return CType(Rows(index), clsDrtblBinDetails)
            End Get
        End Property

        Public Event tblBinDetailsRowChanging As tblBinDetailsRowChangeEventHandler

        Public Event tblBinDetailsRowChanged As tblBinDetailsRowChangeEventHandler

        Public Event tblBinDetailsRowDeleting As tblBinDetailsRowChangeEventHandler

        Public Event tblBinDetailsRowDeleted As tblBinDetailsRowChangeEventHandler

        Public Overloads Sub AddtblBinDetailsRow(ByVal row As clsDrtblBinDetails)
            Rows.Add(row)
        End Sub

        Public Overloads Function AddtblBinDetailsRow(ByVal BinDetailsID As Integer, ByVal BinDetailsBoatID As Integer, ByVal BinDetailsFishSpeciesID As Integer, ByVal BinDetailsBoatCount As Integer, ByVal BinDetailsBoatWeight As Single, ByVal BinDetailsDate As Date) As clsDrtblBinDetails
            Dim rowtblBinDetailsRow As clsDrtblBinDetails = CType(NewRow, clsDrtblBinDetails)
            ' Values are assigned by position, so they must follow the column order set in
            ' InitClass. For example, BinDetailsBoatCount is the fourth value and the fourth
            ' column. SSMA_TimeStamp gets an empty byte array.
            Dim columnValuesArray() As Object = New Object() {BinDetailsID, BinDetailsBoatID, BinDetailsFishSpeciesID, BinDetailsBoatCount, BinDetailsBoatWeight, BinDetailsDate, New Byte() {}}
            rowtblBinDetailsRow.ItemArray = columnValuesArray
            ' Adding the row calls OnRowChanging and OnRowChanged, so the typed change handlers
            ' see it with action Add. The columns that reject DBNull must already hold values at
            ' this point, which is why SSMA_TimeStamp is given an empty array above.
            Rows.Add(rowtblBinDetailsRow)
            Return rowtblBinDetailsRow
        End Function

        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance and copies the schema. InitVars
        ''' then rebinds the column fields by name to the columns the clone ends up with.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblBinDetails = CType(MyBase.Clone, clsDttblBinDetails)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblBinDetails()
        End Function

        ''' <summary>
        ''' Looks up each column by name. A name missing from Columns leaves its field Nothing, and
        ''' any typed property that uses that field then fails.
        ''' </summary>
        Friend Sub InitVars()
            m_dcBinDetailsID = Columns("BinDetailsID")
            m_dcBinDetailsBoatID = Columns("BinDetailsBoatID")
            m_dcBinDetailsFishSpeciesID = Columns("BinDetailsFishSpeciesID")
            m_dcBinDetailsBoatCount = Columns("BinDetailsBoatCount")
            m_dcBinDetailsBoatWeight = Columns("BinDetailsBoatWeight")
            m_dcBinDetailsDate = Columns("BinDetailsDate")
            m_dcSSMA_TimeStamp = Columns("SSMA_TimeStamp")
        End Sub

        ''' <summary>
        ''' Adds the columns in the same order as the values in AddtblBinDetailsRow's array. The
        ''' three key columns and SSMA_TimeStamp reject DBNull, while count, weight and date allow
        ''' it. For example, a new row added without a value in SSMA_TimeStamp would be refused with
        ''' a null-not-allowed error.
        ''' </summary>
        Private Sub InitClass()
            m_dcBinDetailsID = New DataColumn("BinDetailsID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            m_dcBinDetailsID.AllowDBNull = False
            Columns.Add(m_dcBinDetailsID)
            m_dcBinDetailsBoatID = New DataColumn("BinDetailsBoatID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            m_dcBinDetailsBoatID.AllowDBNull = False
            Columns.Add(m_dcBinDetailsBoatID)
            m_dcBinDetailsFishSpeciesID = New DataColumn("BinDetailsFishSpeciesID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            m_dcBinDetailsFishSpeciesID.AllowDBNull = False
            Columns.Add(m_dcBinDetailsFishSpeciesID)
            m_dcBinDetailsBoatCount = New DataColumn("BinDetailsBoatCount", GetType(Integer), Nothing, System.Data.MappingType.Element)
            m_dcBinDetailsBoatCount.AllowDBNull = True
            Columns.Add(m_dcBinDetailsBoatCount)
            m_dcBinDetailsBoatWeight = New DataColumn("BinDetailsBoatWeight", GetType(Single), Nothing, System.Data.MappingType.Element)
            m_dcBinDetailsBoatWeight.AllowDBNull = True
            Columns.Add(m_dcBinDetailsBoatWeight)
            m_dcBinDetailsDate = New DataColumn("BinDetailsDate", GetType(Date), Nothing, System.Data.MappingType.Element)
            m_dcBinDetailsDate.AllowDBNull = True
            Columns.Add(m_dcBinDetailsDate)
            m_dcSSMA_TimeStamp = New DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, System.Data.MappingType.Element)
            m_dcSSMA_TimeStamp.AllowDBNull = False
            Columns.Add(m_dcSSMA_TimeStamp)
        End Sub

        Public Function NewtblBinDetailsRow() As clsDrtblBinDetails
            Return CType(NewRow, clsDrtblBinDetails)
        End Function

        ''' <summary>
        ''' NewRow calls this, which is why every row made by this table is a clsDrtblBinDetails.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtblBinDetails(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrtblBinDetails)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' tblBinDetailsRowChangedEvent is the delegate field VB creates for the event.
            ' Checking it avoids building event args when nothing is subscribed. The base method
            ' runs first, so plain RowChanged handlers fire before the typed event.
            If (Not (tblBinDetailsRowChangedEvent) Is Nothing) Then
                RaiseEvent tblBinDetailsRowChanged(Me, New clsDttblBinDetailsRowChangeEventArgs(CType(e.Row, clsDrtblBinDetails), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (tblBinDetailsRowChangingEvent) Is Nothing) Then
                RaiseEvent tblBinDetailsRowChanging(Me, New clsDttblBinDetailsRowChangeEventArgs(CType(e.Row, clsDrtblBinDetails), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (tblBinDetailsRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblBinDetailsRowDeleted(Me, New clsDttblBinDetailsRowChangeEventArgs(CType(e.Row, clsDrtblBinDetails), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Deleting handlers run before the row is marked Deleted, and Deleted handlers run after,
        ''' following the same typed-event pattern as OnRowChanged.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (tblBinDetailsRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblBinDetailsRowDeleting(Me, New clsDttblBinDetailsRowChangeEventArgs(CType(e.Row, clsDrtblBinDetails), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove detaches the row at once instead of marking it Deleted, so no pending delete
        ''' is left in the table's changes.
        ''' </summary>
        Public Sub RemovetblBinDetailsRow(ByVal row As clsDrtblBinDetails)
            Rows.Remove(row)
        End Sub

        Public Delegate Sub tblBinDetailsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblBinDetailsRowChangeEventArgs)
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Friend Class clsDrtblBinDetails
        Inherits DataRow

        ''' <summary>
        ''' Rows are built through the table's NewRow. Caching the table as clsDttblBinDetails lets
        ''' the property accessors reach its column fields directly.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            m_dttblBinDetails = CType(Me.Table, clsDttblBinDetails)
        End Sub

        Public Property BinDetailsID() As Integer
            Get
                Return CType(Me(m_dttblBinDetails.BinDetailsIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(m_dttblBinDetails.BinDetailsIDColumn) = value
            End Set
        End Property

        Public Property BinDetailsBoatID() As Integer
            Get
                Return CType(Me(m_dttblBinDetails.BinDetailsBoatIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(m_dttblBinDetails.BinDetailsBoatIDColumn) = value
            End Set
        End Property

        Public Property BinDetailsFishSpeciesID() As Integer
            Get
                Return CType(Me(m_dttblBinDetails.BinDetailsFishSpeciesIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(m_dttblBinDetails.BinDetailsFishSpeciesIDColumn) = value
            End Set
        End Property

        Public Property BinDetailsBoatCount() As Integer
            Get
                ' A NULL count reads back as DBNull, and its cast to Integer throws
                ' InvalidCastException, which is rethrown as StrongTypingException. Callers should
                ' test IsBinDetailsBoatCountNull before reading.
                Try
                    Return CType(Me(m_dttblBinDetails.BinDetailsBoatCountColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinDetailsBoatCount' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(m_dttblBinDetails.BinDetailsBoatCountColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True when the count holds DBNull, the check to make before reading
        ''' BinDetailsBoatCount.
        ''' </summary>
        Public Function IsBinDetailsBoatCountNull() As Boolean
            Return IsNull(m_dttblBinDetails.BinDetailsBoatCountColumn)
        End Function
    End Class

End Class
