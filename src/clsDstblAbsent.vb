Partial Friend NotInheritable Class clsDbtblAbsent
    
    Partial Friend Class clsDttblAbsent
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblAbsent)
        
        ''' <summary>
        ''' Holds the key column. InitClass creates it and adds it to the table's Columns
        ''' collection, so it stays Nothing until InitClass has run.
        ''' </summary>
        Private m_dcAbsentID As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' A date column that accepts DBNull. Rows that have no date fail in the typed AbsentDate
        ''' getter, so callers test IsAbsentDateNull first.
        ''' </summary>
        Private m_dcAbsentDate As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' An integer column that accepts DBNull. The code here sets up no relation or foreign-key
        ''' constraint for it.
        ''' </summary>
        Private m_dcAbsentBoatID As Global.System.Data.DataColumn
        
        Private m_dcAbsentReasonID As Global.System.Data.DataColumn
        
        Private m_dcAbsentNote As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds the table schema in a fixed order: AbsentID, AbsentDate, AbsentBoatID,
        ''' AbsentReasonID, AbsentNote. That order sets each column's ordinal position, so
        ''' reordering the Add calls changes index-based access and the XML element order.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcAbsentID = New Global.System.Data.DataColumn("AbsentID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            ' Seed -1 and step -1 make each newly added row take the next negative number: the
            ' first gets -1, the second -2, the third -3. This keeps locally created keys apart
            ' from any positive key values held in the table.
            Me.m_dcAbsentID.AutoIncrement = true
            Me.m_dcAbsentID.AutoIncrementSeed = -1
            Me.m_dcAbsentID.AutoIncrementStep = -1
            ' The key may never be DBNull. This is why the AbsentID getter needs no null check,
            ' and why assigning DBNull to it throws.
            Me.m_dcAbsentID.AllowDBNull = false
            MyBase.Columns.Add(Me.m_dcAbsentID)
            ' MappingType.Element makes the column appear as a child element, not an attribute,
            ' when the table is written as XML.
            Me.m_dcAbsentDate = New Global.System.Data.DataColumn("AbsentDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcAbsentDate.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcAbsentDate)
            Me.m_dcAbsentBoatID = New Global.System.Data.DataColumn("AbsentBoatID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcAbsentBoatID.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcAbsentBoatID)
            Me.m_dcAbsentReasonID = New Global.System.Data.DataColumn("AbsentReasonID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcAbsentReasonID.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcAbsentReasonID)
            Me.m_dcAbsentNote = New Global.System.Data.DataColumn("AbsentNote", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcAbsentNote.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcAbsentNote)
        End Sub
        
        ''' <summary>
        ''' NewRow creates its row through NewRowFromBuilder, so this cast always succeeds. The row
        ''' stays detached until it is added to Rows, and the key is assigned when it joins the
        ''' table.
        ''' </summary>
        Public Function NewtblAbsentRow() As clsDrtblAbsent
            Return CType(Me.NewRow,clsDrtblAbsent)
        End Function
        
        ''' <summary>
        ''' The base DataTable calls this whenever it creates a row, whether from NewRow or while
        ''' loading data. That makes every row in this table a clsDrtblAbsent, which the casts in
        ''' the event overrides rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrtblAbsent(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type to use when it builds typed row arrays, for example
        ''' for Select results.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblAbsent)
        End Function
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base method runs first, so handlers of the untyped RowChanged event fire before
            ' the typed event. Both see the same row and action.
            MyBase.OnRowChanged(e)
            ' The hidden backing field of the event is Nothing when no handler is attached. In
            ' that case no event-args object is allocated.
            If (Not (Me.tblAbsentRowChangedEvent) Is Nothing) Then
                RaiseEvent tblAbsentRowChanged(Me, New clsDttblAbsentRowChangeEventArgs(CType(e.Row,clsDrtblAbsent), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Runs before a row change is applied, mirroring OnRowChanged. Typed Changing handlers
            ' see the row before the new values take effect.
            MyBase.OnRowChanging(e)
            If (Not (Me.tblAbsentRowChangingEvent) Is Nothing) Then
                RaiseEvent tblAbsentRowChanging(Me, New clsDttblAbsentRowChangeEventArgs(CType(e.Row,clsDrtblAbsent), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same pattern for a completed delete. The row passed is the deleted row, so reading
            ' its current values there is not possible.
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblAbsentRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblAbsentRowDeleted(Me, New clsDttblAbsentRowChangeEventArgs(CType(e.Row,clsDrtblAbsent), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Fires before the delete is applied. The typed handler receives the row while its
            ' values are still readable.
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblAbsentRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblAbsentRowDeleting(Me, New clsDttblAbsentRowChangeEventArgs(CType(e.Row,clsDrtblAbsent), e.Action))
            End If
        End Sub
        
        Public Sub RemovetblAbsentRow(ByVal row As clsDrtblAbsent)
            ' Rows.Remove takes the row out of the table entirely instead of marking it Deleted.
            ' No pending delete is left for a later update to carry out.
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' These typed events are raised only from the four overrides above. Each passes the row
        ''' already cast to clsDrtblAbsent along with the base DataRowAction.
        ''' </summary>
        Public Event tblAbsentRowChanging As tblAbsentRowChangeEventHandler
        
        Public Event tblAbsentRowChanged As tblAbsentRowChangeEventHandler
        
        Public Event tblAbsentRowDeleting As tblAbsentRowChangeEventHandler
        
        Public Event tblAbsentRowDeleted As tblAbsentRowChangeEventHandler
        
        Public Delegate Sub tblAbsentRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblAbsentRowChangeEventArgs)
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Friend Class clsDrtblAbsent
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Caches the owning typed table once, in the constructor. Every property goes through it
        ''' to reach its column.
        ''' </summary>
        Private m_dttblAbsent As clsDttblAbsent
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already tied the row to its table, so Me.Table is set here. The cast
            ' throws if the owning table is not a clsDttblAbsent, which NewRowFromBuilder rules
            ' out for rows made by this table.
            Me.m_dttblAbsent = CType(Me.Table,clsDttblAbsent)
        End Sub
        
        Public Property AbsentID() As Integer
            Get
                ' No try block is needed because the column forbids DBNull. The value is always an
                ' Integer, and it is negative for rows numbered by the auto-increment.
                Return CType(Me(Me.m_dttblAbsent.AbsentIDColumn),Integer)
            End Get
            Set
                Me(Me.m_dttblAbsent.AbsentIDColumn) = value
            End Set
        End Property
        
        Public Property AbsentDate() As Date
            Get
                Try 
                    ' CType from DBNull throws InvalidCastException. The catch rewraps it as
                    ' StrongTypingException, keeping the original as the inner exception. For
                    ' example, a freshly added row with no date set throws here, while
                    ' IsAbsentDateNull returns True for it.
                    Return CType(Me(Me.m_dttblAbsent.AbsentDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AbsentDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                ' A Date can never carry DBNull through this setter. To clear the column, call
                ' SetAbsentDateNull.
                Me(Me.m_dttblAbsent.AbsentDateColumn) = value
            End Set
        End Property
        
        Public Function IsAbsentDateNull() As Boolean
            ' This is the check to make before reading AbsentDate, so the typed getter does not
            ' throw.
            Return Me.IsNull(Me.m_dttblAbsent.AbsentDateColumn)
        End Function
        
        Public Sub SetAbsentDateNull()
            ' Storing Convert.DBNull is how the column is cleared. Afterwards IsAbsentDateNull
            ' returns True and the AbsentDate getter throws.
            Me(Me.m_dttblAbsent.AbsentDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AbsentBoatID() As Integer
            Get
                Try 
                    ' Same DBNull handling as AbsentDate: a missing boat ID surfaces as
                    ' StrongTypingException instead of as 0.
                    Return CType(Me(Me.m_dttblAbsent.AbsentBoatIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AbsentBoatID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblAbsent.AbsentBoatIDColumn) = value
            End Set
        End Property
        
        Public Function IsAbsentBoatIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblAbsent.AbsentBoatIDColumn)
        End Function
        
        Public Sub SetAbsentBoatIDNull()
            Me(Me.m_dttblAbsent.AbsentBoatIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AbsentReasonID() As Integer
            Get
                Try 
                    ' A missing reason ID throws here too, so code that reads it unconditionally
                    ' must first call IsAbsentReasonIDNull.
                    Return CType(Me(Me.m_dttblAbsent.AbsentReasonIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AbsentReasonID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblAbsent.AbsentReasonIDColumn) = value
            End Set
        End Property
        
        Public Function IsAbsentReasonIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblAbsent.AbsentReasonIDColumn)
        End Function
        
        Public Sub SetAbsentReasonIDNull()
            Me(Me.m_dttblAbsent.AbsentReasonIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AbsentNote() As String
            Get
                Try 
                    ' Even for a String, CType of DBNull throws InvalidCastException in Visual
                    ' Basic. An empty note ("") and a null note therefore behave differently: only
                    ' the null note throws.
                    Return CType(Me(Me.m_dttblAbsent.AbsentNoteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AbsentNote' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblAbsent.AbsentNoteColumn) = value
            End Set
        End Property
        
        Public Function IsAbsentNoteNull() As Boolean
            Return Me.IsNull(Me.m_dttblAbsent.AbsentNoteColumn)
        End Function
        
        Public Sub SetAbsentNoteNull()
            Me(Me.m_dttblAbsent.AbsentNoteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDttblAbsentRowChangeEventArgs
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Both fields are set once in the constructor and exposed read-only, so handlers cannot
        ''' swap the row or the action.
        ''' </summary>
        Private eventRow As clsDrtblAbsent
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As clsDrtblAbsent, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As clsDrtblAbsent
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
''' <summary>
''' A typed DataSet holding the single tblAbsent table. It keeps a cached reference to that table
''' and resynchronises the reference after deserialization, cloning, XML reads and table removal.
''' </summary>
Friend Class clsDstblAbsent
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed-table reference returned by the tblAbsent property. InitVars refreshes it by
    ''' looking the table up by name.
    ''' </summary>
    Private dttblAbsent As clsDbtblAbsent.clsDttblAbsent
    
    ''' <summary>
    ''' Defaults to IncludeSchema, so serialized output carries its own XML schema unless a caller
    ''' changes the mode.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the schema setup. The CollectionChanged handlers are
        ' attached only after InitClass has added the table, so that first Add does not go through
        ' SchemaChanged.
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing False asks the base class not to rebuild the schema, because this constructor
        ' rebuilds it itself below.
        MyBase.New(info, context, false)
        ' For binary-serialized input, this path takes the tables present after the base
        ' constructor and only re-caches the reference. InitVars(False) skips any further table
        ' setup.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' For XML-style serialization the schema text is stored under the key "XmlSchema". The
        ' rows are read from the same info afterwards.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is loaded into a scratch DataSet first. tblAbsent is
        ' added as a typed table before Merge, so Merge fills that typed table instead of adding a
        ' plain DataTable of the same name.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblAbsent")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblAbsent.clsDttblAbsent(ds.Tables("tblAbsent")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge bring in any further tables or columns the schema
            ' defines beyond tblAbsent.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' With ExcludeSchema, the schema is read straight into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Rows are restored only after the schema exists, because the data has to land in matching
        ' tables and columns.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblAbsent() As clsDbtblAbsent.clsDttblAbsent
        Get
            ' Returns Nothing if the table was removed from Tables, because SchemaChanged then
            ' refreshes the cache from a lookup that finds nothing.
            Return Me.dttblAbsent
        End Get
    End Property
    
    <Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property only to add the Hidden attribute. It returns the same collection.
    ''' </summary>
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' After the base copy, InitVars reads the reference from the copy's own Tables collection,
        ' so the copy's tblAbsent property does not point at this instance's table.
        Dim cln As clsDstblAbsent = CType(MyBase.Clone,clsDstblAbsent)
        cln.InitVars
        ' The mode sits in a private field, so it is copied explicitly.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False stops designers from serializing the Tables collection, because
        ' InitClass recreates the table anyway.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Mirrors the deserialization constructor for XML reads. Reset runs first to drop the
        ' existing tblAbsent table; adding a second table with the same name would otherwise throw
        ' a duplicate-name error.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblAbsent")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblAbsent.clsDttblAbsent(ds.Tables("tblAbsent")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an embedded schema, the data is read into the existing typed table. InitVars
            ' then refreshes the cached reference.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes the schema into a memory stream and parses it back. Rewinding to position 0 is
        ' required; otherwise the reader would start at the end of the stream and find nothing.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.dttblAbsent = CType(MyBase.Tables("tblAbsent"),clsDbtblAbsent.clsDttblAbsent)
        If (initTable = true) Then
            If (Not (Me.dttblAbsent) Is Nothing) Then
                Me.dttblAbsent.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub InitClass()
        ' The namespace set on the next lines is also what GetTypedDataSetSchema uses for its
        ' any-element and for matching schemas already present in the set.
        Me.DataSetName = "tblAbsent"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/tblAbsent.xsd"
        ' With EnforceConstraints on, loads and edits that break a table constraint throw instead
        ' of leaving the data inconsistent.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.dttblAbsent = New clsDbtblAbsent.clsDttblAbsent()
        MyBase.Tables.Add(Me.dttblAbsent)
    End Sub
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Private Function ShouldSerializetblAbsent() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals refresh the cache, so removing tblAbsent leaves the property returning
        ' Nothing. Adding a table does not refresh it.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' Builds a complex type whose sequence is a single any-element in this dataset's
        ' namespace. It also makes sure the dataset's own schema is in xs without adding an
        ' identical copy twice.
        Dim ds As clsDstblAbsent = New clsDstblAbsent()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Schemas are compared only when xs already holds one for this target namespace; otherwise
        ' control goes straight to xs.Add.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas are compared by their serialized bytes, and only if their lengths
                    ' match. The loop reads one byte from each stream per pass and stops at the
                    ' end of s1 or at the first mismatch. For two 500-byte streams that differ at
                    ' byte 10, s1 ends at position 10, not 500, so the next schema is tried.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                        Loop
                        ' Reaching the end of s1 means every byte matched. The identical schema is
                        ' already in xs, so the type is returned without adding it again.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                Loop
            Finally
                ' The Finally block closes both streams whether a match returns early or the loop
                ' finishes.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no schema for this namespace exists in xs, or when none matched byte for
        ' byte.
        xs.Add(dsSchema)
        Return type
    End Function
    
    Public Delegate Sub tblAbsentRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblAbsent.clsDttblAbsentRowChangeEventArgs)
End Class
