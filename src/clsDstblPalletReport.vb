' Defines a strongly typed ADO.NET DataSet for a single pallet report table. A DataTable subclass
' holds ten non-null columns: a Guid, seven Int64 values and two Decimal prices per kg. A DataRow
' subclass exposes each column as a typed property, and an EventArgs class carries a row with its
' DataRowAction. The outer clsDstblPalletReport builds the table in InitClass and caches a
' reference to it, then refreshes that reference and the table's cached columns through InitVars
' after cloning, deserialization, XML reads or table removal. Schema export adds the dataset's XSD
' to a schema set unless an identical copy is already there.
Partial Friend NotInheritable Class clsDbtblPalletReport
    Partial Friend Class clsDttblPalletReport
        Inherits System.Data.TypedTableBase(Of clsDrtblPalletReport)

        ''' <summary>
        ''' Cached column references let the typed row properties index by DataColumn instead of by
        ''' name. InitClass fills them when the schema is built, and InitVars fills them when an
        ''' existing table is re-bound.
        ''' </summary>
        Private m_dcPalletReportID As DataColumn
        Private m_dcfldPalletReportDestinationID As DataColumn
        Private m_dcfldPalletReportSpeciesID As DataColumn
        Private m_dcfldPalletReportProductID As DataColumn
        Private m_dcfldPalletReportMinSize As DataColumn
        Private m_dcfldPalletReportMaxSize As DataColumn
        Private m_dcfldPalletReportBinCount As DataColumn
        Private m_dcfldPalletReportBinKG As DataColumn
        Private m_dcfldPalletReportCostPriceKG As DataColumn
        Private m_dcfldPalletReportSellPriceKG As DataColumn

        ''' <summary>
        ''' These four typed events mirror the base DataTable row events. They are raised from the
        ''' OnRow* overrides below after the base handlers have run.
        ''' </summary>
        Public Event tblPalletReportRowChanging As tblPalletReportRowChangeEventHandler
        Public Event tblPalletReportRowChanged As tblPalletReportRowChangeEventHandler
        Public Event tblPalletReportRowDeleting As tblPalletReportRowChangeEventHandler
        Public Event tblPalletReportRowDeleted As tblPalletReportRowChangeEventHandler

        ''' <summary>
        ''' The base Clone copies the schema into a fresh instance obtained through CreateInstance,
        ''' but that instance's cached column fields are still unset. InitVars looks them up by name
        ''' on the copy, so typed row access on the clone does not read Nothing columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblPalletReport = CType(MyBase.Clone, clsDttblPalletReport)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base class calls this when cloning or copying, so the copy is of this derived type
        ''' and the cast in Clone succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblPalletReport()
        End Function

        ''' <summary>
        ''' Re-binds every cached field by column name. The names must match those used in InitClass
        ''' exactly, because a name that is not found leaves its field as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            m_dcPalletReportID = MyBase.Columns("PalletReportID")
            m_dcfldPalletReportDestinationID = MyBase.Columns("fldPalletReportDestinationID")
            m_dcfldPalletReportSpeciesID = MyBase.Columns("fldPalletReportSpeciesID")
            m_dcfldPalletReportProductID = MyBase.Columns("fldPalletReportProductID")
            m_dcfldPalletReportMinSize = MyBase.Columns("fldPalletReportMinSize")
            m_dcfldPalletReportMaxSize = MyBase.Columns("fldPalletReportMaxSize")
            m_dcfldPalletReportBinCount = MyBase.Columns("fldPalletReportBinCount")
            m_dcfldPalletReportBinKG = MyBase.Columns("fldPalletReportBinKG")
            m_dcfldPalletReportCostPriceKG = MyBase.Columns("fldPalletReportCostPriceKG")
            m_dcfldPalletReportSellPriceKG = MyBase.Columns("fldPalletReportSellPriceKG")
        End Sub

        ''' <summary>
        ''' Builds the schema from scratch. Every column has AllowDBNull set to False and no default
        ''' value, so a new row must have all ten values assigned before it is added to Rows. No
        ''' primary key or uniqueness constraint is declared here.
        ''' </summary>
        Private Sub InitClass()
            ' The Guid identity column is Element-mapped like the others, so it appears as a child
            ' element in XML output rather than as an attribute.
            m_dcPalletReportID = New DataColumn("PalletReportID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            m_dcPalletReportID.AllowDBNull = False
            MyBase.Columns.Add(m_dcPalletReportID)
            m_dcfldPalletReportDestinationID = New DataColumn("fldPalletReportDestinationID", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportDestinationID.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportDestinationID)
            m_dcfldPalletReportSpeciesID = New DataColumn("fldPalletReportSpeciesID", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportSpeciesID.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportSpeciesID)
            m_dcfldPalletReportProductID = New DataColumn("fldPalletReportProductID", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportProductID.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportProductID)
            m_dcfldPalletReportMinSize = New DataColumn("fldPalletReportMinSize", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportMinSize.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportMinSize)
            m_dcfldPalletReportMaxSize = New DataColumn("fldPalletReportMaxSize", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportMaxSize.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportMaxSize)
            m_dcfldPalletReportBinCount = New DataColumn("fldPalletReportBinCount", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportBinCount.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportBinCount)
            m_dcfldPalletReportBinKG = New DataColumn("fldPalletReportBinKG", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportBinKG.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportBinKG)
            ' The two price-per-kg columns use Decimal, while the bin counts and weights use
            ' Int64.
            m_dcfldPalletReportCostPriceKG = New DataColumn("fldPalletReportCostPriceKG", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportCostPriceKG.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportCostPriceKG)
            m_dcfldPalletReportSellPriceKG = New DataColumn("fldPalletReportSellPriceKG", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dcfldPalletReportSellPriceKG.AllowDBNull = False
            MyBase.Columns.Add(m_dcfldPalletReportSellPriceKG)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, which is why the cast to the typed row is valid.
        ''' The row stays detached until it is added to Rows.
        ''' </summary>
        Public Function NewtblPalletReportRow() As clsDrtblPalletReport
            Return CType(Me.NewRow, clsDrtblPalletReport)
        End Function

        ''' <summary>
        ''' This factory hook is the only place typed rows are constructed, both for NewRow and for
        ''' rows loaded from data.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtblPalletReport(builder)
        End Function

        ''' <summary>
        ''' The base class uses this to create typed row arrays, for example from Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrtblPalletReport)
        End Function

        ''' <summary>
        ''' The base event fires first. The typed event is raised only when a handler is attached,
        ''' which avoids allocating event args when nobody is listening.
        ''' tblPalletReportRowChangedEvent is the hidden backing field that VB creates for the
        ''' event.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblPalletReportRowChangedEvent) Is Nothing) Then
                RaiseEvent tblPalletReportRowChanged(Me, New clsDttblPalletReportRowChangeEventArgs(CType(e.Row, clsDrtblPalletReport), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' This fires before a change is committed. A handler that throws here aborts the change,
        ''' as with the standard RowChanging event.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblPalletReportRowChangingEvent) Is Nothing) Then
                RaiseEvent tblPalletReportRowChanging(Me, New clsDttblPalletReportRowChangeEventArgs(CType(e.Row, clsDrtblPalletReport), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' This is raised after a row's state has become Deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblPalletReportRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblPalletReportRowDeleted(Me, New clsDttblPalletReportRowChangeEventArgs(CType(e.Row, clsDrtblPalletReport), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' This is raised before deletion. The row still holds its current values at this point.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblPalletReportRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblPalletReportRowDeleting(Me, New clsDttblPalletReportRowChangeEventArgs(CType(e.Row, clsDrtblPalletReport), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts the change at once, so no Deleted row is left
        ''' for a data adapter to send to a database.
        ''' </summary>
        Public Sub RemovetblPalletReportRow(ByVal row As clsDrtblPalletReport)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' This delegate's signature matches the typed event args class, so handlers receive the
        ''' typed row directly.
        ''' </summary>
        Public Delegate Sub tblPalletReportRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblPalletReportRowChangeEventArgs)

    End Class

    ''' <summary>
    ''' Typed row class, with one strongly typed property per column of the pallet report table.
    ''' </summary>
    Friend Class clsDrtblPalletReport
        Inherits DataRow

        ''' <summary>
        ''' Holds the owning typed table so that each property can reach the cached column objects.
        ''' </summary>
        Private m_dttblPalletReport As clsDttblPalletReport

        ''' <summary>
        ''' Rows are created only through a DataRowBuilder, from NewRowFromBuilder. Table is
        ''' therefore already the typed table, and the cast here holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            m_dttblPalletReport = CType(Table, clsDttblPalletReport)
        End Sub

        ''' <summary>
        ''' Reads and writes the Guid column through the owning table's column accessor.
        ''' </summary>
        Public Property PalletReportID() As System.Guid
            Get
                Dim objValue As Object = Me(m_dttblPalletReport.PalletReportIDColumn)
                If (objValue Is Nothing) Then
                    Return Nothing
                Else
                    Return CType(objValue, System.Guid)
                End If
            End Get
            Set(ByVal value As System.Guid)
                Me(m_dttblPalletReport.PalletReportIDColumn) = value
            End Set
        End Property

        Public Property fldPalletReportDestinationID() As Int64
            Get
                ' If the value is DBNull, the CType call throws InvalidCastException. That happens
                ' on a new row whose column has not been assigned yet.
                Return CType(Me(m_dttblPalletReport.fldPalletReportDestinationIDColumn), System.Int64)
            End Get
            Set(ByVal value As Int64)
                Me(m_dttblPalletReport.fldPalletReportDestinationIDColumn) = value
            End Set
        End Property

        Public Property fldPalletReportSpeciesID() As Int64
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportSpeciesIDColumn), System.Int64)
            End Get
            Set(ByVal value As Int64)
                Me(m_dttblPalletReport.fldPalletReportSpeciesIDColumn) = value
            End Set
        End Property

        Public Property fldPalletReportProductID() As Int64
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportProductIDColumn), System.Int64)
            End Get
            Set(ByVal value As Int64)
                Me(m_dttblPalletReport.fldPalletReportProductIDColumn) = value
            End Set
        End Property

        Public Property fldPalletReportMinSize() As Int64
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportMinSizeColumn), System.Int64)
            End Get
            Set(ByVal value As Int64)
                Me(m_dttblPalletReport.fldPalletReportMinSizeColumn) = value
            End Set
        End Property

        Public Property fldPalletReportMaxSize() As Int64
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportMaxSizeColumn), System.Int64)
            End Get
            Set(ByVal value As Int64)
                Me(m_dttblPalletReport.fldPalletReportMaxSizeColumn) = value
            End Set
        End Property

        Public Property fldPalletReportBinCount() As Int64
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportBinCountColumn), System.Int64)
            End Get
            Set(ByVal value As Int64)
                Me(m_dttblPalletReport.fldPalletReportBinCountColumn) = value
            End Set
        End Property

        Public Property fldPalletReportBinKG() As Int64
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportBinKGColumn), System.Int64)
            End Get
            Set(ByVal value As Int64)
                Me(m_dttblPalletReport.fldPalletReportBinKGColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Cost per kg is read back as Decimal. Setting a value replaces it in the row's current
        ''' version and raises the table's change events.
        ''' </summary>
        Public Property fldPalletReportCostPriceKG() As Decimal
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportCostPriceKGColumn), System.Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(m_dttblPalletReport.fldPalletReportCostPriceKGColumn) = value
            End Set
        End Property

        Public Property fldPalletReportSellPriceKG() As Decimal
            Get
                Return CType(Me(m_dttblPalletReport.fldPalletReportSellPriceKGColumn), System.Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(m_dttblPalletReport.fldPalletReportSellPriceKGColumn) = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Carries the typed row and its DataRowAction from the table's OnRow* overrides to
    ''' subscribers.
    ''' </summary>
    Friend Class clsDttblPalletReportRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrtblPalletReport
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrtblPalletReport, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblPalletReport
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
''' This DataSet wrapper owns exactly one typed pallet report table, and it re-binds its cached
''' reference whenever the schema is rebuilt or a table is removed.
''' </summary>
Friend Class clsDstblPalletReport
    Inherits DataSet

    ''' <summary>
    ''' This cached table reference is returned by the tblPalletReport property. InitVars resets it,
    ''' and it becomes Nothing if no table by that name is present.
    ''' </summary>
    Private dttblPalletReport As clsDbtblPalletReport.clsDttblPalletReport
    ''' <summary>
    ''' Defaults to IncludeSchema, so the XSD travels with serialized data unless a caller changes
    ''' it.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the non-binary format the schema arrives as an XSD string under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' With IncludeSchema, the XSD is parsed into a scratch DataSet. A typed table wrapping the
        ' loaded "tblPalletReport" is added, and the dataset-level settings are copied across.
        ' Merge then brings in any other tables before the references are re-bound.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblPalletReport")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblPalletReport.clsDttblPalletReport(ds.Tables("tblPalletReport")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add creates any table or column that is present in the scratch
            ' set but absent here. With preserveChanges False, incoming values overwrite existing
            ' ones.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' With ExcludeSchema, the XSD is read straight into this instance. The typed wrapping
            ' and InitVars steps are not performed on this path.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data stored in the serialization info into the tables that were just set
        ' up.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Returns the cached table. After SchemaChanged handles a removal, this is Nothing unless a
    ''' table named "tblPalletReport" still exists.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property tblPalletReport() As clsDbtblPalletReport.clsDttblPalletReport
        Get
            Return Me.dttblPalletReport
        End Get
    End Property

    ''' <summary>
    ''' Backed by a field so that Clone can carry the mode over to the copy.
    ''' </summary>
    <System.ComponentModel.BrowsableAttribute(True), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base property only to hide it from designer serialization. It still returns the
    ''' base collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' The base DataSet calls this when the derived set has to rebuild its schema. InitClass
    ''' recreates the typed table inside a BeginInit and EndInit pair.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema, but the copy's cached table reference is unset. InitVars
    ''' fixes that, and the serialization mode is copied explicitly because it lives in a private
    ''' field.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overrides Function Clone() As DataSet
        Dim cln As clsDstblPalletReport = CType(MyBase.Clone, clsDstblPalletReport)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps the designer from writing out the Tables collection, since InitClass
    ''' recreates it in code.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Relations are likewise left out of designer serialization.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The IncludeSchema path calls Reset to clear this set, reads schema and data into a scratch
    ''' DataSet, wraps the table in the typed class, copies the settings and merges. The other path
    ''' reads directly into this instance. Both paths end with InitVars so that the cached
    ''' references point at the new table.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblPalletReport")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblPalletReport.clsDttblPalletReport(ds.Tables("tblPalletReport")))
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
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes this set's XSD to memory and parses it back as an XmlSchema object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding the stream is required because WriteXmlSchema leaves the position at the end.
        ' Without it, the reader would start with nothing to read.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' This shorthand re-binds both the table reference and that table's column fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The table is looked up by name. CType of Nothing yields Nothing, which the guard below
        ' handles.
        Me.dttblPalletReport = CType(MyBase.Tables("tblPalletReport"), clsDbtblPalletReport.clsDttblPalletReport)
        If (initTable = True) Then
            ' Skips column re-binding when the table is absent, for example after it has been
            ' removed.
            If (Not (Me.dttblPalletReport) Is Nothing) Then
                Me.dttblPalletReport.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the dataset name, namespace and constraint enforcement, then creates the single typed
    ''' table and registers it. The cached field and the Tables entry refer to the same object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        Me.DataSetName = "tblPalletReport"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/tblPalletReport.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.dttblPalletReport = New clsDbtblPalletReport.clsDttblPalletReport()
        MyBase.Tables.Add(Me.dttblPalletReport)
    End Sub

    ''' <summary>
    ''' Returning False keeps the designer from serializing the table property separately.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializetblPalletReport() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only Remove actions trigger a refresh, so the cached reference never points at a table that
    ''' has left the collection. A table added later is not picked up until InitVars runs.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds a complex type whose content is an xs:any in the dataset's namespace. It also makes
    ''' sure the set xs holds this dataset's schema, adding it only when no byte-identical schema
    ''' exists for that namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDstblPalletReport = New clsDstblPalletReport()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Comparison is needed only when the schema set already has schemas in this target
        ' namespace.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    ' s2 is truncated before each candidate is written, so that bytes from a
                    ' longer earlier candidate cannot remain.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' A length check first skips candidates cheaply. For example, a 1200-byte
                    ' dsSchema against an 1180-byte candidate is rejected without reading any
                    ' bytes.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Advances through both streams in step while the bytes agree. The loop
                        ' stops at the first differing byte or when s1 is exhausted.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' When the loop has consumed all of s1, the candidate counts as identical.
                        ' The type is returned without adding a duplicate schema.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' The Finally block closes both streams, including on the early Return inside the
                ' loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is absent or no candidate matched, so the dataset schema is
        ' registered before the type is returned.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' This delegate has the same shape as the one inside the table class and also takes the typed
    ''' event args.
    ''' </summary>
    Public Delegate Sub tblPalletReportRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblPalletReport.clsDttblPalletReportRowChangeEventArgs)

End Class
