' Defines a strongly typed table and row for pallet status data: an integer status that cannot be
' null and an optional description string. The table makes its typed rows through
' NewRowFromBuilder. Each row caches its owning table, so its properties read and write through
' that table's column objects. InitVars binds the column fields by name, and it has to run again
' after cloning or after columns arrive by merge, or those fields stay unset. Row change and
' delete notifications are raised again as typed events that carry the typed row and its action.
Option Strict On
Partial Friend NotInheritable Class clsDbtblPalletStatus

    Partial Friend Class clsDttblPalletStatus
        Inherits TypedTableBase(Of clsDrtblPalletStatus)


        ''' <summary>
        ''' Copies a loaded table's settings onto a new typed table, but no columns or rows; the
        ''' columns arrive later when the owning DataSet merges the source in. CaseSensitive, Locale
        ''' and Namespace are copied only where they differ from the source's DataSet, so otherwise
        ''' the typed table keeps following whatever DataSet it joins. The source must belong to a
        ''' DataSet, because its DataSet is read.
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
        ''' Restores from serialized state through the base, then binds the column fields by name,
        ''' because deserialization rebuilt the columns rather than InitClass.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            InitVars()
        End Sub

        Public ReadOnly Property PalletStatusColumn() As DataColumn
            Get
                Return m_dcPalletStatus
            End Get
        End Property

        Public ReadOnly Property PalletstatusDescriptionColumn() As DataColumn
            Get
                Return m_dcPalletstatusDescription
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position; an index outside 0 to Count - 1 fails in the Rows
        ''' collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtblPalletStatus
            Get
                Return CType(Me.Rows(index), clsDrtblPalletStatus)
            End Get
        End Property

        Public Overloads Sub AddtblPalletStatusRow(ByVal row As clsDrtblPalletStatus)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are placed by column position, so the array order must match the column order
        ''' built in InitClass. For (3, "x"), column 0 PalletStatus gets 3 and column 1
        ''' PalletstatusDescription gets "x". The row is added immediately and then returned.
        ''' </summary>
        Public Overloads Function AddtblPalletStatusRow(ByVal PalletStatus As Integer, ByVal PalletstatusDescription As String) As clsDrtblPalletStatus
            Dim rowclsDrtblPalletStatus As clsDrtblPalletStatus = CType(Me.NewRow, clsDrtblPalletStatus)
            Dim columnValuesArray() As Object = New Object() {PalletStatus, PalletstatusDescription}
            rowclsDrtblPalletStatus.ItemArray = columnValuesArray
            Me.Rows.Add(rowclsDrtblPalletStatus)
            Return rowclsDrtblPalletStatus
        End Function

        ''' <summary>
        ''' The base clone builds a fresh instance through CreateInstance and copies the schema.
        ''' InitVars then points the column fields at the clone's own columns instead of leaving
        ''' them unset.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblPalletStatus = CType(MyBase.Clone, clsDttblPalletStatus)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblPalletStatus()
        End Function

        ''' <summary>
        ''' Looks the columns up by name, so a table that lacks either column leaves that field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcPalletStatus = MyBase.Columns("PalletStatus")
            Me.m_dcPalletstatusDescription = MyBase.Columns("PalletstatusDescription")
        End Sub

        ''' <summary>
        ''' Builds both columns from scratch: PalletStatus rejects DBNull and
        ''' PalletstatusDescription accepts it. The order in which they are added fixes the column
        ''' positions that AddtblPalletStatusRow relies on.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcPalletStatus = New DataColumn("PalletStatus", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.m_dcPalletStatus.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcPalletStatus)
            Me.m_dcPalletstatusDescription = New DataColumn("PalletstatusDescription", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPalletstatusDescription.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletstatusDescription)
        End Sub

        Public Function NewtblPalletStatusRow() As clsDrtblPalletStatus
            Return CType(Me.NewRow, clsDrtblPalletStatus)
        End Function

        ''' <summary>
        ''' Makes NewRow and row loading produce the typed row class, which lets Item and
        ''' NewtblPalletStatusRow cast without failing.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtblPalletStatus(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrtblPalletStatus)
        End Function

        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged listeners see the change. The typed
        ''' event args are allocated only when a typed handler is attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblPalletStatusRowChangedEvent) Is Nothing) Then
                RaiseEvent tblPalletStatusRowChanged(Me, New clsDttblPalletStatusRowChangeEventArgs(CType(e.Row, clsDrtblPalletStatus), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblPalletStatusRowChangingEvent) Is Nothing) Then
                RaiseEvent tblPalletStatusRowChanging(Me, New clsDttblPalletStatusRowChangeEventArgs(CType(e.Row, clsDrtblPalletStatus), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Follows the same pattern for deletes; the row passed is the one being deleted, still
        ''' cast to the typed row.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblPalletStatusRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblPalletStatusRowDeleted(Me, New clsDttblPalletStatusRowChangeEventArgs(CType(e.Row, clsDrtblPalletStatus), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblPalletStatusRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblPalletStatusRowDeleting(Me, New clsDttblPalletStatusRowChangeEventArgs(CType(e.Row, clsDrtblPalletStatus), e.Action))
            End If
        End Sub

        Public Sub RemovetblPalletStatusRow(ByVal row As clsDrtblPalletStatus)
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub tblPalletStatusRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblPalletStatusRowChangeEventArgs)

    End Class

    Friend Class clsDrtblPalletStatus
        Inherits DataRow

        Private m_dttblPalletStatus As clsDttblPalletStatus

        ''' <summary>
        ''' Caches the owning table, cast to the typed table, so the properties below use its column
        ''' objects. The row must be created by clsDttblPalletStatus, or this cast fails.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.m_dttblPalletStatus = CType(Me.Table, clsDttblPalletStatus)
        End Sub

        Public Property PalletStatus() As Integer
            Get
                ' The column disallows DBNull, so a stored value converts directly to Integer.
                Return (CType(Me(Me.m_dttblPalletStatus.PalletStatusColumn), Integer))
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblPalletStatus.PalletStatusColumn) = value
            End Set
        End Property

        Public Property PalletstatusDescription() As String
            Get
                ' A DBNull description fails the String cast and surfaces as
                ' StrongTypingException; calling IsPalletstatusDescriptionNull first avoids it.
                Try
                    Return (CType(Me(Me.m_dttblPalletStatus.PalletstatusDescriptionColumn), String))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PalletstatusDescription' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblPalletStatus.PalletstatusDescriptionColumn) = value
            End Set
        End Property

        Public Function IsPalletstatusDescriptionNull() As Boolean
            Return Me.IsNull(Me.m_dttblPalletStatus.PalletstatusDescriptionColumn)
        End Function

        Public Sub SetPalletstatusDescriptionNull()
            ' Stores DBNull, which the column accepts because its AllowDBNull is True.
            Me(Me.m_dttblPalletStatus.PalletstatusDescriptionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and its DataRowAction for the typed row events the table raises.
    ''' </summary>
    Friend Class clsDttblPalletStatusRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrtblPalletStatus
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrtblPalletStatus, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblPalletStatus
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
