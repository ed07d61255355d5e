Partial Friend Class clsDbtblDestination

    Partial Friend Class clsDttblDestination
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblDestination)

        ''' <summary>
        ''' Each field caches one DataColumn so the typed column properties need no name lookup.
        ''' InitClass sets them when the table is built from scratch; InitVars rebinds them after
        ''' Clone or deserialization.
        ''' </summary>
        Private m_dcDestinationID As DataColumn
        Private m_dcDestinationName As DataColumn
        Private m_dcDestinationLocal As DataColumn
        Private m_dcDestinationStock As DataColumn
        ''' <summary>
        ''' SSMA_TimeStamp holds a byte array and rejects DBNull, so every added row must supply a
        ''' value for it.
        ''' </summary>
        Private m_dcSSMA_TimeStamp As DataColumn
        Private m_dcDestinationWeightResolution As DataColumn

        ''' <summary>
        ''' BeginInit and EndInit bracket InitClass, so all six columns are added as one
        ''' initialization.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "tblDestination"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies the name, prefix and capacity from another table. Case sensitivity, locale and
        ''' namespace are copied only where they differ from that table's DataSet, so the table must
        ''' belong to a DataSet or reading table.DataSet throws. No columns are created and InitVars
        ''' is not called, so the column properties stay Nothing.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' The base constructor restores the schema and rows from the serialized data; InitVars
        ''' then points the cached fields at the restored columns by name.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal Context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, Context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property DestinationIDColumn() As DataColumn
            Get
                Return Me.m_dcDestinationID
            End Get
        End Property

        Public ReadOnly Property DestinationNameColumn() As DataColumn
            Get
                Return Me.m_dcDestinationName
            End Get
        End Property

        Public ReadOnly Property DestinationLocalColumn() As DataColumn
            Get
                Return Me.m_dcDestinationLocal
            End Get
        End Property

        Public ReadOnly Property DestinationStockColumn() As DataColumn
            Get
                Return Me.m_dcDestinationStock
            End Get
        End Property

        Public ReadOnly Property SSMA_TimeStampColumn() As DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property

        Public ReadOnly Property DestinationWeightResolutionColumn() As DataColumn
            Get
                Return Me.m_dcDestinationWeightResolution
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count includes rows marked Deleted until AcceptChanges removes them.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast throws for a row that is not a clsDrtblDestination; rows created through
        ''' NewRowFromBuilder always are. An index out of range throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblDestination
            Get
                Return CType(Me.Rows(index), clsDrtblDestination)
            End Get
        End Property

        Public Event tblDestinationRowChanging As tblDestinationRowChangeEventHandler
        Public Event tblDestinationRowChanged As tblDestinationRowChangeEventHandler
        Public Event tblDestinationRowDeleted As tblDestinationRowChangeEventHandler

        Public Overloads Sub AddtblDestinationRow(ByVal row As clsDrtblDestination)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are assigned through ItemArray by position, so their order must match the columns
        ''' from InitClass: ID, name, local, stock, timestamp, weight resolution. An empty byte
        ''' array fills SSMA_TimeStamp, which rejects DBNull. For example, (7, "X", True, False, 3)
        ''' yields a row with ID 7 and WeightResolution 3.
        ''' </summary>
        Public Overloads Function AddtblDestinationRow(ByVal DestinationID As Integer, ByVal DestinationName As String, ByVal DestinationLocal As Boolean, ByVal DestinationStock As Boolean, ByVal DestinationWeightResolution As Integer) As clsDrtblDestination
            Dim row As clsDrtblDestination = CType(Me.NewRow, clsDrtblDestination)
            Dim columnValuesArray() As Object = New Object() {DestinationID, DestinationName, DestinationLocal, DestinationStock, New Byte() {}, DestinationWeightResolution}
            row.ItemArray = columnValuesArray
            Me.Rows.Add(row)
            Return row
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into a new instance from CreateInstance. InitVars then
        ''' binds the clone's fields to the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblDestination = CType(MyBase.Clone, clsDttblDestination)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning the typed class is what lets the cast in Clone succeed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblDestination()
        End Function

        ''' <summary>
        ''' Lookup is by column name, so a column absent from the table leaves its field, and its
        ''' property, as Nothing rather than raising an error.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcDestinationID = MyBase.Columns("DestinationID")
            Me.m_dcDestinationName = MyBase.Columns("DestinationName")
            Me.m_dcDestinationLocal = MyBase.Columns("DestinationLocal")
            Me.m_dcDestinationStock = MyBase.Columns("DestinationStock")
            Me.m_dcSSMA_TimeStamp = MyBase.Columns("SSMA_TimeStamp")
            Me.m_dcDestinationWeightResolution = MyBase.Columns("DestinationWeightResolution")
        End Sub

        ''' <summary>
        ''' The column order here fixes the ItemArray positions used by AddtblDestinationRow.
        ''' DestinationID, SSMA_TimeStamp and DestinationWeightResolution reject DBNull; the other
        ''' three accept it.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcDestinationID = New DataColumn("DestinationID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcDestinationID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcDestinationID)
            Me.m_dcDestinationName = New DataColumn("DestinationName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcDestinationName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcDestinationName)
            Me.m_dcDestinationLocal = New DataColumn("DestinationLocal", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcDestinationLocal.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcDestinationLocal)
            Me.m_dcDestinationStock = New DataColumn("DestinationStock", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcDestinationStock.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcDestinationStock)
            Me.m_dcSSMA_TimeStamp = New DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSSMA_TimeStamp.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcSSMA_TimeStamp)

            Me.m_dcDestinationWeightResolution = New DataColumn("DestinationWeightResolution", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcDestinationWeightResolution.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcDestinationWeightResolution)

        End Sub

        ''' <summary>
        ''' The returned row is detached and joins the table only once it is passed to
        ''' AddtblDestinationRow or Rows.Add.
        ''' </summary>
        Public Function NewtblDestinationRow() As clsDrtblDestination
            Return CType(Me.NewRow, clsDrtblDestination)
        End Function

        ''' <summary>
        ''' This makes NewRow and Fill create clsDrtblDestination rows, which the casts in Item and
        ''' the event overrides rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtblDestination(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblDestination)
        End Function

        ''' <summary>
        ''' The base call raises the plain RowChanged event first. The typed event follows only when
        ''' it has a handler, so no event args are built otherwise.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblDestinationRowChangedEvent) Is Nothing) Then
                RaiseEvent tblDestinationRowChanged(Me, New clsDttblDestinationRowChangeEventArgs(CType(e.Row, clsDrtblDestination), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblDestinationRowChangingEvent) Is Nothing) Then
                RaiseEvent tblDestinationRowChanging(Me, New clsDttblDestinationRowChangeEventArgs(CType(e.Row, clsDrtblDestination), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The row passed here is already deleted, so handlers can reach only its original values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblDestinationRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblDestinationRowDeleted(Me, New clsDttblDestinationRowChangeEventArgs(CType(e.Row, clsDrtblDestination), e.Action))
            End If
        End Sub

    End Class

End Class
