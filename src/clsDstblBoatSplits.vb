' Defines a typed ADO.NET DataSet holding one table, tblBoatSplits, with five non-null columns,
' plus helpers that build SqlClient parameters for three of those columns. The inner table class
' creates its columns, caches them in fields and hands out typed rows, while the row class reads
' and writes values through those cached columns. The outer DataSet creates or rebuilds that table
' during construction, cloning, binary or XML deserialization and IXmlSerializable reads, and
' calls InitVars after each so its field and the table's column fields point at the live objects.
' A handler on the Tables and Relations collections calls InitVars again whenever something is
' removed.
Option Strict On
Option Explicit On
Option Infer Off

Partial Friend NotInheritable Class clsDbtblBoatSplits

    ''' <summary>
    ''' The SqlDbType is chosen to match the column's .NET type: BigInt for Int64, which is how
    ''' fldGraderBin is declared in InitClass.
    ''' </summary>
    Friend Shared Function ParamfldGraderBin(ByVal lngfldGraderBin As Long) As System.Data.SqlClient.SqlParameter
        Return New System.Data.SqlClient.SqlParameter() With {.ParameterName = "@fldGraderBin", .SqlDbType = System.Data.SqlDbType.BigInt, .Value = lngfldGraderBin}
    End Function

    ''' <summary>
    ''' Real is SQL Server's 4-byte float, so it matches the Single type of the fldWeight column.
    ''' </summary>
    Friend Shared Function ParamfldWeight(ByVal sngfldWeight As Single) As System.Data.SqlClient.SqlParameter
        Return New System.Data.SqlClient.SqlParameter() With {.ParameterName = "@fldWeight", .SqlDbType = System.Data.SqlDbType.Real, .Value = sngfldWeight}
    End Function

    ''' <summary>
    ''' Int pairs with the Int32 fldCount column, and the value is boxed as it is given.
    ''' </summary>
    Friend Shared Function ParamfldCount(ByVal intfldCount As Integer) As System.Data.SqlClient.SqlParameter
        Return New System.Data.SqlClient.SqlParameter() With {.ParameterName = "@fldCount", .SqlDbType = System.Data.SqlDbType.Int, .Value = intfldCount}
    End Function

    ''' <summary>
    ''' Typed table: the column fields set in InitClass or InitVars are what the column properties
    ''' return, and what the row class uses to reach its values.
    ''' </summary>
    Friend Class clsDttblBoatSplits
        Inherits System.Data.TypedTableBase(Of clsDrtblBoatSplits)

        ''' <summary>
        ''' These five fields are filled by InitClass for a new table, or looked up by name in
        ''' InitVars after cloning or deserialization.
        ''' </summary>
        Private m_dcfldBoatSplitID As DataColumn
        Private m_dcfldBoatID As DataColumn
        Private m_dcfldGraderBin As DataColumn
        Private m_dcfldWeight As DataColumn
        Private m_dcfldCount As DataColumn

        Public Sub New()
            MyBase.New()
            ' BeginInit and EndInit wrap InitClass so the five columns are added as a single
            ' initialization step.
            Me.TableName = "tblBoatSplits"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings and no columns; on the deserialization paths, columns
        ''' and rows come in afterwards through DataSet.Merge, and InitVars then binds the fields.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' A setting is copied only when it differs from the source's DataSet, so a matching
            ' setting is left to come from the DataSet this table joins.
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
        ''' The base constructor restores the columns from serialized data, so only the fields need
        ''' rebinding here, by name through InitVars.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property fldBoatSplitIDColumn() As DataColumn
            Get
                Return m_dcfldBoatSplitID
            End Get
        End Property

        Public ReadOnly Property fldBoatIDColumn() As DataColumn
            Get
                Return m_dcfldBoatID
            End Get
        End Property

        Public ReadOnly Property fldGraderBinColumn() As DataColumn
            Get
                Return m_dcfldGraderBin
            End Get
        End Property

        Public ReadOnly Property fldWeightColumn() As DataColumn
            Get
                Return m_dcfldWeight
            End Get
        End Property

        Public ReadOnly Property fldCountColumn() As DataColumn
            Get
                Return m_dcfldCount
            End Get
        End Property

        ''' <summary>
        ''' Same value as Rows.Count, kept so callers can count rows without going through Rows.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast works because NewRowFromBuilder makes every row of this table a
        ''' clsDrtblBoatSplits.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblBoatSplits
            Get
                Return CType(Me.Rows(index), clsDrtblBoatSplits)
            End Get
        End Property

        Public Event tblBoatSplitsRowChanging As tblBoatSplitsRowChangeEventHandler

        Public Event tblBoatSplitsRowChanged As tblBoatSplitsRowChangeEventHandler

        Public Event tblBoatSplitsRowDeleting As tblBoatSplitsRowChangeEventHandler

        Public Event tblBoatSplitsRowDeleted As tblBoatSplitsRowChangeEventHandler

        ''' <summary>
        ''' Rows.Add raises the Changing and Changed row events, and with them the typed events
        ''' below.
        ''' </summary>
        Public Overloads Sub AddtblBoatSplitsRow(ByVal row As clsDrtblBoatSplits)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are placed by position, so the array order must match the column order in
        ''' InitClass; for example (g, 7, 3, 12.5, 40) gives fldBoatSplitID g, fldBoatID 7,
        ''' fldGraderBin 3, fldWeight 12.5 and fldCount 40.
        ''' </summary>
        Public Overloads Function AddtblBoatSplitsRow(fldBoatSplitID As Guid, fldBoatID As Long, _
                ByVal fldGraderBin As Long, ByVal fldWeight As Single, ByVal fldCount As Integer) As clsDrtblBoatSplits
            Dim rowtblBoatSplitsRow As clsDrtblBoatSplits = CType(Me.NewRow, clsDrtblBoatSplits)
            Dim columnValuesArray() As Object = New Object() {fldBoatSplitID, fldBoatID, fldGraderBin, fldWeight, fldCount}
            rowtblBoatSplitsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblBoatSplitsRow)
            Return rowtblBoatSplitsRow
        End Function

        ''' <summary>
        ''' InitVars points the clone's fields at the clone's own columns, found by name; without it
        ''' they would still refer to this table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblBoatSplits = CType(MyBase.Clone, clsDttblBoatSplits)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable.Clone uses CreateInstance, so the copy is a typed table and not a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblBoatSplits()
        End Function

        ''' <summary>
        ''' Looks each column up by name in the current Columns collection, and a field becomes
        ''' Nothing when no column has that name.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcfldBoatSplitID = Me.Columns("fldBoatSplitID")
            Me.m_dcfldBoatID = Me.Columns("fldBoatID")
            Me.m_dcfldGraderBin = Me.Columns("fldGraderBin")
            Me.m_dcfldWeight = Me.Columns("fldWeight")
            Me.m_dcfldCount = Me.Columns("fldCount")
        End Sub

        ''' <summary>
        ''' Adding order fixes ItemArray positions 0 to 4, and AllowDBNull False on every column
        ''' means each row must carry all five values.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcfldBoatSplitID = New DataColumn("fldBoatSplitID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcfldBoatSplitID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcfldBoatSplitID)
            Me.m_dcfldBoatID = New DataColumn("fldBoatID", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            Me.m_dcfldBoatID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcfldBoatID)
            Me.m_dcfldGraderBin = New DataColumn("fldGraderBin", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            Me.m_dcfldGraderBin.AllowDBNull = False
            Me.Columns.Add(Me.m_dcfldGraderBin)
            Me.m_dcfldWeight = New DataColumn("fldWeight", GetType(System.Single), Nothing, System.Data.MappingType.Element)
            Me.m_dcfldWeight.AllowDBNull = False
            Me.Columns.Add(Me.m_dcfldWeight)
            Me.m_dcfldCount = New DataColumn("fldCount", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcfldCount.AllowDBNull = False
            Me.Columns.Add(Me.m_dcfldCount)
        End Sub

        ''' <summary>
        ''' NewRow only creates a detached row; it joins the table when passed to
        ''' AddtblBoatSplitsRow.
        ''' </summary>
        Public Function NewtblBoatSplitsRow() As clsDrtblBoatSplits
            Return CType(Me.NewRow, clsDrtblBoatSplits)
        End Function

        ''' <summary>
        ''' Overriding this makes NewRow and the loaders build clsDrtblBoatSplits, which is what the
        ''' casts elsewhere in this class depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtblBoatSplits(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrtblBoatSplits)
        End Function

        ''' <summary>
        ''' The base handler runs first, so the plain RowChanged event fires before the typed one,
        ''' and a typed args object is created only when the typed event has subscribers.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblBoatSplitsRowChangedEvent) Is Nothing) Then
                RaiseEvent tblBoatSplitsRowChanged(Me, New clsDttblBoatSplitsRowChangeEventArgs(CType(e.Row, clsDrtblBoatSplits), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblBoatSplitsRowChangingEvent) Is Nothing) Then
                RaiseEvent tblBoatSplitsRowChanging(Me, New clsDttblBoatSplitsRowChangeEventArgs(CType(e.Row, clsDrtblBoatSplits), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblBoatSplitsRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblBoatSplitsRowDeleted(Me, New clsDttblBoatSplitsRowChangeEventArgs(CType(e.Row, clsDrtblBoatSplits), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblBoatSplitsRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblBoatSplitsRowDeleting(Me, New clsDttblBoatSplitsRowChangeEventArgs(CType(e.Row, clsDrtblBoatSplits), e.Action))
            End If
        End Sub

        Public Sub RemovetblBoatSplitsRow(ByVal row As clsDrtblBoatSplits)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Handler type for the four typed row events, which receive the row already cast to
        ''' clsDrtblBoatSplits.
        ''' </summary>
        Public Delegate Sub tblBoatSplitsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblBoatSplitsRowChangeEventArgs)

    End Class

    ''' <summary>
    ''' Typed row: each property reads or writes its cell through the owning table's cached column
    ''' objects.
    ''' </summary>
    Friend Class clsDrtblBoatSplits
        Inherits DataRow

        Private m_dttblBoatSplits As clsDttblBoatSplits

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so the cast captures the
            ' typed table whose columns the properties use.
            Me.m_dttblBoatSplits = CType(Me.Table, clsDttblBoatSplits)
        End Sub

        ''' <summary>
        ''' The getter maps a Nothing cell to Nothing, which for Guid is Guid.Empty; the column
        ''' disallows DBNull, so a stored row always has a value.
        ''' </summary>
        Public Property fldBoatSplitID() As Guid
            Get
                Dim x As Object = Me(Me.m_dttblBoatSplits.fldBoatSplitIDColumn)
                If (x Is Nothing) Then
                    Return Nothing
                Else
                    Return CType(x, System.Guid)
                End If
            End Get
            Set(value As Guid)
                Me(Me.m_dttblBoatSplits.fldBoatSplitIDColumn) = value
            End Set
        End Property

        Public Property fldBoatID() As Long
            Get
                ' CType unboxes the stored Int64; a column of another type would fail here at run
                ' time under Option Strict.
                Return CType(Me(Me.m_dttblBoatSplits.fldBoatIDColumn), Long)
            End Get
            Set(value As Long)
                Me(Me.m_dttblBoatSplits.fldBoatIDColumn) = value
            End Set
        End Property

        Public Property fldGraderBin() As Long
            Get
                Return CType(Me(Me.m_dttblBoatSplits.fldGraderBinColumn), Long)
            End Get
            Set(ByVal value As Long)
                Me(Me.m_dttblBoatSplits.fldGraderBinColumn) = value
            End Set
        End Property

        Public Property fldWeight() As Single
            Get
                ' The cell holds a boxed Single, so unboxing it to Single reads it back with no
                ' rounding.
                Return CType(Me(Me.m_dttblBoatSplits.fldWeightColumn), Single)
            End Get
            Set(ByVal value As Single)
                Me(Me.m_dttblBoatSplits.fldWeightColumn) = value
            End Set
        End Property

        Public Property fldCount() As Integer
            Get
                Return CType(Me(Me.m_dttblBoatSplits.fldCountColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblBoatSplits.fldCountColumn) = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Event data for the typed row events, holding the row and the DataRowAction (Add, Change,
    ''' Delete and so on) that the base DataTable reported.
    ''' </summary>
    Friend Class clsDttblBoatSplitsRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrtblBoatSplits
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrtblBoatSplits, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblBoatSplits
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

''' <summary>
''' Typed DataSet that owns one clsDttblBoatSplits and keeps the dttblBoatSplits field in step with
''' Tables.
''' </summary>
Friend Class clsDstblBoatSplits
    Inherits DataSet
    Private dttblBoatSplits As clsDbtblBoatSplits.clsDttblBoatSplits
    ''' <summary>
    ''' IncludeSchema by default means serialized output carries the full XML schema, and the
    ''' deserializing constructor follows its first branch.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Attached after InitClass, and SchemaChanged only reacts to removals, so adding the
        ' initial table does not call back into InitVars.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False stops the base from rebuilding schema and data; this constructor does that
        ' itself in the branches below.
        MyBase.New(info, context, False)
        ' In binary form the base already restored the typed table through its serialization
        ' constructor, which calls its own InitVars, so only the DataSet's field is rebound here.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema string is needed in both XML modes, so it is read before the mode is checked.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' With IncludeSchema the schema goes into a plain DataSet first; its tblBoatSplits table
        ' is wrapped in a typed table, and Merge with MissingSchemaAction.Add then copies its
        ' columns into that typed table.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblBoatSplits")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblBoatSplits.clsDttblBoatSplits(ds.Tables("tblBoatSplits")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Runs after Merge so the column lookups by name find the columns Merge just added.
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, because the tables and columns it goes into must already
        ' exist.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Returns Nothing once the table has been removed, because SchemaChanged then reruns InitVars
    ''' and the lookup by name finds nothing.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property tblBoatSplits() As clsDbtblBoatSplits.clsDttblBoatSplits
        Get
            Return Me.dttblBoatSplits
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(True)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization; it returns the base
    ''' collection unchanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the standard state: DataSet settings plus one new, empty typed table with its five
    ''' columns.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overrides Function Clone() As System.Data.DataSet
        ' The copy gets its own tables from the base Clone, so InitVars rebinds its fields, and
        ' the serialization mode is copied explicitly so the clone serializes the same way.
        Dim cln As clsDstblBoatSplits = CType(MyBase.Clone, clsDstblBoatSplits)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the table InitClass made, so the typed table added below does not clash
            ' with it by name.
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblBoatSplits")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblBoatSplits.clsDttblBoatSplits(ds.Tables("tblBoatSplits")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without a schema in the stream, ReadXml fills the columns that already exist, and
            ' InitVars rebinds in case the tables changed.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' Writes the schema into memory and rewinds to position 0 so XmlSchema.Read parses it from
        ' the start and not from the end of the stream.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars(ByVal initTable As Boolean)
        Me.dttblBoatSplits = CType(MyBase.Tables("tblBoatSplits"), clsDbtblBoatSplits.clsDttblBoatSplits)
        If (initTable = True) Then
            ' The table can be missing, for example after removal or a load without it, so its
            ' InitVars is called only when the lookup found one.
            If (Not (Me.dttblBoatSplits) Is Nothing) Then
                Me.dttblBoatSplits.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        ' Sets the DataSet name, an empty prefix and a fixed XML namespace, which
        ' GetTypedDataSetSchema later uses for its xs:any element.
        Me.DataSetName = "tblBoatSplits"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/tblBoatSplits.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        ' The parameterless table constructor creates all five columns, so the DataSet is ready
        ' for rows once this is added.
        Me.dttblBoatSplits = New clsDbtblBoatSplits.clsDttblBoatSplits()
        MyBase.Tables.Add(Me.dttblBoatSplits)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializetblBoatSplits() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: a removed table or relation can leave dttblBoatSplits pointing at
        ' an object that is no longer in Tables, and InitVars fixes that.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDstblBoatSplits = New clsDstblBoatSplits()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas with the same target namespace need checking; if none exists the schema is
        ' added at once below.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                ' s1 holds the serialized candidate, and each schema already in xs is written into
                ' s2 so they can be compared byte by byte.
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    ' SetLength(0) empties s2 so one stream can be reused for each schema already
                    ' in the set.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Streams of different lengths can't match, so the byte loop runs only when
                    ' the lengths are equal.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Reads one byte from each stream per step and stops at the end of s1 or
                        ' at the first pair that differs.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' Reaching the end of s1 counts as a match, and the type is returned
                        ' without adding a second copy of the schema.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' Both streams are closed on every path, including the early Return out of the
                ' loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is new or no existing schema matched, so the DataSet schema
        ' is registered in xs.
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub tblBoatSplitsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblBoatSplits.clsDttblBoatSplitsRowChangeEventArgs)

End Class
