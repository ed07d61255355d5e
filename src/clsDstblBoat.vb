' Defines an in-memory, strongly typed model of a single boat table. clsDttblBoat builds five
' columns: an integer ID, a name, a licence number, a Boolean flag and a byte-array timestamp. It
' also creates typed rows and re-raises the base row events with typed arguments. clsDrtblBoat
' reads and writes those columns through the table captured when the row was built, and turns
' DBNull reads into StrongTypingException. clsDstblBoat owns one such table and keeps a cached
' reference to it. It re-resolves that reference through InitVars after cloning, deserializing,
' reading XML or removing a table, because each of those can replace the table object.
Partial Friend NotInheritable Class clsDbtblBoat


    Partial Friend Class clsDttblBoat
        Inherits TypedTableBase(Of clsDrtblBoat)

        ''' <summary>
        ''' InitClass fills these fields when the table builds its schema, and InitVars refills them
        ''' by name after cloning; a name missing from Columns leaves its field Nothing.
        ''' </summary>
        Private m_dcBoatID As DataColumn
        Private m_dcBoatName As DataColumn
        Private m_dcBoatLicenseNo As DataColumn
        Private m_dcBoatReal As DataColumn
        Private m_dcSSMA_TimeStamp As DataColumn

        ''' <summary>
        ''' Both deletion events are raised from OnRowDeleting and OnRowDeleted below, after the
        ''' base DataTable has run its own handlers.
        ''' </summary>
        Public Event tblBoatRowDeleting As tblBoatRowChangeEventHandler
        Public Event tblBoatRowDeleted As tblBoatRowChangeEventHandler
        ''' <summary>
        ''' Rows.Add rejects a row that belongs to another table, so the row should come from
        ''' NewtblBoatRow on this table.
        ''' </summary>
        Public Overloads Sub AddtblBoatRow(ByVal row As clsDrtblBoat)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Creates, fills and attaches a row in one call, then returns the attached row so the
        ''' caller can keep working with it.
        ''' </summary>
        Public Overloads Function AddtblBoatRow(ByVal BoatID As Integer,
                                                ByVal BoatName As String, ByVal BoatLicenseNo As String,
                                                ByVal BoatReal As Boolean) As clsDrtblBoat
            Dim rowtblBoatRow As clsDrtblBoat = CType(Me.NewRow, clsDrtblBoat)
            Dim columnValuesArray() As Object = New Object() {BoatID, BoatName, BoatLicenseNo,
                                                              BoatReal, New Byte() {}}
            ' Values map to columns by position, in the order InitClass adds them. SSMA_TimeStamp
            ' gets an empty byte array.
            rowtblBoatRow.ItemArray = columnValuesArray
            ' Adding raises RowChanging and RowChanged with action Add, which reach the typed
            ' events through OnRowChanging and OnRowChanged.
            Me.Rows.Add(rowtblBoatRow)
            Return rowtblBoatRow
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone copies the schema into the instance made by CreateInstance, but the
            ' copy's column fields are still empty at this point.
            Dim cln As clsDttblBoat = CType(MyBase.Clone, clsDttblBoat)
            ' Rebinds the copy's column fields by name so its rows' typed properties find their
            ' columns.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base class uses this factory when cloning, so the CType in Clone succeeds only
        ''' because a clsDttblBoat is returned here.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblBoat()
        End Function

        ''' <summary>
        ''' Must run whenever the columns were created outside InitClass, for example after Clone,
        ''' or when the outer DataSet rebuilds the table from a schema.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcBoatID = Me.Columns("BoatID")
            Me.m_dcBoatName = Me.Columns("BoatName")
            Me.m_dcBoatLicenseNo = Me.Columns("BoatLicenseNo")
            Me.m_dcBoatReal = Me.Columns("BoatReal")
            Me.m_dcSSMA_TimeStamp = Me.Columns("SSMA_TimeStamp")
        End Sub

        ''' <summary>
        ''' The order of the Columns.Add calls fixes each column's position, and AddtblBoatRow
        ''' relies on that order when it sets ItemArray.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcBoatID = New DataColumn("BoatID", GetType(System.Int32), Nothing,
                                           System.Data.MappingType.Element)
            ' BoatID rejects DBNull, which is why the row's BoatID property reads it without a
            ' null check.
            Me.m_dcBoatID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcBoatID)
            Me.m_dcBoatName = New DataColumn("BoatName", GetType(System.String), Nothing,
                                             System.Data.MappingType.Element)
            Me.m_dcBoatName.AllowDBNull = True
            Me.Columns.Add(Me.m_dcBoatName)
            Me.m_dcBoatLicenseNo = New DataColumn("BoatLicenseNo", GetType(System.String),
                                                  Nothing, System.Data.MappingType.Element)
            Me.m_dcBoatLicenseNo.AllowDBNull = True
            Me.Columns.Add(Me.m_dcBoatLicenseNo)
            Me.m_dcBoatReal = New DataColumn("BoatReal", GetType(System.Boolean), Nothing,
                                             System.Data.MappingType.Element)
            Me.m_dcBoatReal.AllowDBNull = True
            Me.Columns.Add(Me.m_dcBoatReal)
            Me.m_dcSSMA_TimeStamp = New DataColumn("SSMA_TimeStamp", GetType(System.Byte()), Nothing,
                                                   System.Data.MappingType.Element)
            ' SSMA_TimeStamp also rejects DBNull, so every added row needs a value; AddtblBoatRow
            ' supplies an empty byte array for it.
            Me.m_dcSSMA_TimeStamp.AllowDBNull = False
            Me.Columns.Add(Me.m_dcSSMA_TimeStamp)
        End Sub

        Public Function NewtblBoatRow() As clsDrtblBoat
            ' NewRow goes through NewRowFromBuilder, so the cast holds; the row stays detached
            ' until it is passed to AddtblBoatRow.
            Return CType(Me.NewRow, clsDrtblBoat)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The base table calls this factory for every row it creates, including rows made
            ' while loading or merging data.
            Return New clsDrtblBoat(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base DataTable which row type to use when it allocates typed row arrays.
            Return GetType(clsDrtblBoat)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so untyped RowChanged subscribers run before the typed
            ' event.
            MyBase.OnRowChanged(e)
            ' tblBoatRowChangedEvent is the hidden backing delegate of the event; testing it skips
            ' building an argument object when nobody listens.
            If (Not (Me.tblBoatRowChangedEvent) Is Nothing) Then

                RaiseEvent tblBoatRowChanged(Me,
                    New clsDttblBoatRowChangeEventArgs(CType(e.Row, clsDrtblBoat), e.Action))

            End If

        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Raised before the change is committed, so a handler that throws here stops the add
            ' or edit.
            MyBase.OnRowChanging(e)
            If (Not (Me.tblBoatRowChangingEvent) Is Nothing) Then

                RaiseEvent tblBoatRowChanging(Me,
                    New clsDttblBoatRowChangeEventArgs(CType(e.Row, clsDrtblBoat), e.Action))

            End If

        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Raised after the row's state has become Deleted, so handlers can still see the row
            ' but not change the outcome.
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblBoatRowDeletedEvent) Is Nothing) Then

                RaiseEvent tblBoatRowDeleted(Me,
                    New clsDttblBoatRowChangeEventArgs(CType(e.Row, clsDrtblBoat), e.Action))

            End If

        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Runs before the row is marked deleted; an exception from a handler aborts the
            ' deletion.
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblBoatRowDeletingEvent) Is Nothing) Then

                RaiseEvent tblBoatRowDeleting(Me,
                    New clsDttblBoatRowChangeEventArgs(CType(e.Row, clsDrtblBoat), e.Action))

            End If

        End Sub

        Public Sub RemovetblBoatRow(ByVal row As clsDrtblBoat)
            ' Rows.Remove deletes and then accepts the change, so the row leaves the table with no
            ' pending deletion to send to a data store.
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub tblBoatRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblBoatRowChangeEventArgs)

    End Class

    ''' <summary>
    '''Represents strongly named DataRow class.
    ''' </summary>
    Friend Class clsDrtblBoat
        Inherits DataRow

        ''' <summary>
        ''' Table reference taken once in the constructor; every property reads its column through
        ''' it.
        ''' </summary>
        Private m_dttblBoat As clsDttblBoat

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Rows are only ever built by NewRowFromBuilder in clsDttblBoat, so the cast of
            ' Me.Table matches.
            Me.m_dttblBoat = CType(Me.Table, clsDttblBoat)
        End Sub

        Public Property BoatID() As Integer
            Get
                ' There is no DBNull guard here because the column is declared non-nullable.
                Return CInt(Me(Me.m_dttblBoat.BoatIDColumn))
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_dttblBoat.BoatIDColumn) = value
            End Set
        End Property

        Public Property BoatName() As String
            Get
                ' CStr on DBNull throws InvalidCastException, which the catch turns into a
                ' StrongTypingException. For example, reading BoatName on a new row with no name
                ' throws, while IsBoatNameNull returns True. Call IsBoatNameNull first when the
                ' value may be absent.
                Try

                    Return CStr(Me(Me.m_dttblBoat.BoatNameColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException(
                        "The value for column 'BoatName' in table 'dtDataTable' is DBNull.", e)

                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dttblBoat.BoatNameColumn) = value
            End Set
        End Property

        Public Function IsBoatNameNull() As Boolean
            Return Me.IsNull(Me.m_dttblBoat.BoatNameColumn)
        End Function

        Public Sub SetBoatNameNull()
            ' Storing DBNull marks the value as a database null, which IsBoatNameNull then reports
            ' as True.
            Me(Me.m_dttblBoat.BoatNameColumn) = System.Convert.DBNull
        End Sub

        Public Property BoatLicenseNo() As String
            Get
                Try

                    ' Follows the same pattern as BoatName: check IsBoatLicenseNoNull before
                    ' reading, or expect a StrongTypingException.
                    Return CStr(Me(Me.m_dttblBoat.BoatLicenseNoColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException(
                        "The value for column 'BoatLicenseNo' in table 'dtDataTable' is DBNull.", e)

                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dttblBoat.BoatLicenseNoColumn) = value
            End Set
        End Property

        Public Function IsBoatLicenseNoNull() As Boolean
            Return Me.IsNull(Me.m_dttblBoat.BoatLicenseNoColumn)
        End Function

        Public Sub SetBoatLicenseNoNull()
            Me(Me.m_dttblBoat.BoatLicenseNoColumn) = System.Convert.DBNull
        End Sub

        Public Property BoatReal() As Boolean
            Get
                Try

                    ' CBool on DBNull throws InvalidCastException, which is rewrapped below. Use
                    ' IsBoatRealNull to tell a missing flag apart from False.
                    Return CBool(Me(Me.m_dttblBoat.BoatRealColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException(
                        "The value for column 'BoatReal' in table 'dtDataTable' is DBNull.",
                        e)

                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dttblBoat.BoatRealColumn) = value
            End Set
        End Property

        Public Function IsBoatRealNull() As Boolean
            Return Me.IsNull(Me.m_dttblBoat.BoatRealColumn)
        End Function

        Public Sub SetBoatRealNull()
            Me(Me.m_dttblBoat.BoatRealColumn) = System.Convert.DBNull
        End Sub

        Public Property SSMA_TimeStamp() As Byte()
            Get
                ' There is no DBNull guard here because the column is non-nullable.
                Return CType(Me(Me.m_dttblBoat.SSMA_TimeStampColumn), Byte())
            End Get
            Set(ByVal Value As Byte())
                Me(Me.m_dttblBoat.SSMA_TimeStampColumn) = value
            End Set
        End Property


    End Class

    ''' <summary>
    '''Row event argument class
    ''' </summary>
    Friend Class clsDttblBoatRowChangeEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Both fields are set only in the constructor, so the event arguments cannot change after
        ''' they are created.
        ''' </summary>
        Private eventRow As clsDrtblBoat
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrtblBoat, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblBoat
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
'''Represents a strongly typed in-memory cache of data.
''' </summary>
Friend Class clsDstblBoat
    Inherits DataSet

    ''' <summary>
    ''' Cached typed table. It is replaced by InitVars whenever the Tables collection may hold a
    ''' different table object.
    ''' </summary>
    Private dttblBoat As clsDbtblBoat.clsDttblBoat

    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode. InitClass and Clone set it to
    ''' IncludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerStepThrough()>
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket schema creation so the DataSet treats the table setup as
        ' one initialization.
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' The handlers are attached after InitClass, so the initial Tables.Add never reaches
        ' SchemaChanged.
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        ' The false argument stops the base constructor from building the schema itself; the code
        ' below restores it.
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            ' For binary data the base has already restored the tables, so only the cached
            ' reference is taken. InitVars(false) does not rebind the table's column fields.
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as an XML string under the key XmlSchema.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
        ' In IncludeSchema mode the schema is parsed into a scratch DataSet, its boat table is
        ' wrapped in the typed class, and the scratch set's settings are copied over.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblBoat")) Is Nothing) Then
                Me.Tables.Add(New clsDbtblBoat.clsDttblBoat(ds.Tables("tblBoat")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings in any other tables or columns the scratch
            ' set has but this DataSet lacks.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' In any other mode the schema is read straight into this DataSet, and the cached
            ' table reference is not refreshed on this path.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, after the schema exists, so the rows land in the restored
        ' columns.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(false)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property tblBoat() As clsDbtblBoat.clsDttblBoat
        Get
            Return Me.dttblBoat
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(true)>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds the typed schema inside BeginInit and EndInit, the same way the parameterless
        ' constructor does.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Public Overrides Function Clone() As DataSet
        Dim cln As clsDstblBoat = CType(MyBase.Clone,clsDstblBoat)
        ' After the base Clone the cached table field is empty, so InitVars finds the copied table
        ' and rebinds its columns.
        cln.InitVars
        ' Copies the mode explicitly because it lives in a private field that the base Clone does
        ' not carry over.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps the designer from persisting the tables, which InitClass rebuilds
        ' anyway.
        Return false
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Sub ReadXmlSerializable(reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the table built in the constructor, so the table read from XML does not
            ' clash with it by name.
            Me.Reset
            Dim ds As DataSet = New DataSet()
            ' Reads both schema and data into a scratch DataSet before the boat table is wrapped
            ' in the typed class.
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblBoat")) Is Nothing) Then
                Me.Tables.Add(New clsDbtblBoat.clsDttblBoat(ds.Tables("tblBoat")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an included schema, the XML is read into the existing typed table and
            ' InitVars then rebinds the cached references.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        ' Writes the current schema into memory so it can be parsed back as an XmlSchema object.
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds to the start; without this the reader would begin at the end of the stream and
        ' find no schema.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Friend Overloads Sub InitVars()
        ' The default overload also rebinds the table's column fields.
        Me.InitVars(true)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Friend Overloads Sub InitVars(initTable As Boolean)
        ' Tables("tblBoat") yields Nothing when the table is absent, and the following check keeps
        ' InitVars from being called on Nothing.
        Me.dttblBoat = CType(MyBase.Tables("tblBoat"),clsDbtblBoat.clsDttblBoat)
        If (initTable = true) Then
            If (Not (Me.dttblBoat) Is Nothing) Then
                Me.dttblBoat.InitVars
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitClass()
        ' The name, namespace and mode set here decide the XML schema written by
        ' GetSchemaSerializable.
        Me.DataSetName = "tblBoat"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/tblBoat.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.dttblBoat = New clsDbtblBoat.clsDttblBoat()
        ' Adding the table builds its columns through clsDttblBoat's own initialization before any
        ' row can exist.
        Me.Tables.Add(Me.dttblBoat)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Function ShouldSerializetblBoat() As Boolean
        ' Returning False keeps the designer from writing the tblBoat property.
        Return false
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter here: once the table is removed, InitVars sets the cached field to
        ' Nothing instead of keeping a detached table.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDstblBoat = New clsDstblBoat()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Candidates are compared only when the set already has schemas for this target namespace.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As IO.MemoryStream = New IO.MemoryStream()
            Dim s2 As IO.MemoryStream = New IO.MemoryStream()
            Try
                Dim curSchema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    curSchema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                    ' Truncates and reuses one buffer for each candidate schema.
                    s2.SetLength(0)
                    curSchema.Write(s2)
                    ' Lengths are compared first, and only equal-length schemas get the byte
                    ' comparison.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Each comparison consumes one byte from both streams, and the loop stops
                        ' at the first mismatch. For example, with two 500-byte schemas that
                        ' differ at byte 10, s1 stops at position 10, which is not 500, so the
                        ' next candidate is tried.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' Reaching the end of s1 means every byte matched, so the set already
                        ' holds this schema and nothing is added.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' The Finally block closes both streams, including on the early Return.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' No identical schema was found, so the DataSet's schema is added before the type is
        ' returned.
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub tblBoatRowChangeEventHandler(sender As Object, e As clsDbtblBoat.clsDttblBoatRowChangeEventArgs)

End Class
