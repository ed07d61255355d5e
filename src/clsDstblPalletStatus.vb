' Wraps a single typed pallet status table in a DataSet that can be built from scratch, cloned, or
' rebuilt from binary or XML serialization. Every path ends by binding the dttblPalletStatus field
' to the table named tblPalletStatus through InitVars. A handler on the table and relation
' collections rebinds that field whenever a member is removed. When the schema travels with the
' data, loading first reads into a plain DataSet, adds an empty typed table, copies the DataSet
' settings, and then merges, so the columns flow into the typed table. GetTypedDataSetSchema adds
' this set's schema to a schema set only when no byte-equal copy is already there.
Option Strict On

Imports System.ComponentModel
Imports System.Runtime.Serialization

Friend Class clsDstblPalletStatus
    Inherits DataSet

    ''' <summary>
    ''' Typed view of the table named tblPalletStatus in Tables; it is Nothing when no such table is
    ''' present.
    ''' </summary>
    Private dttblPalletStatus As clsDbtblPalletStatus.clsDttblPalletStatus
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Builds the schema inside BeginInit and EndInit, then hooks the schema-change handler on both
    ''' collections after InitClass has added the table.
    ''' </summary>
    <DebuggerStepThrough()> Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' A binary payload already holds the typed table, so only the field is rebound, without its
    ''' columns, and the handlers are hooked before returning.
    ''' </summary>
    <DebuggerStepThrough()> Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' Otherwise the schema arrives as an XML string stored under the key XmlSchema.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet
            ds.ReadXmlSchema(New Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not (ds.Tables("tblPalletStatus") Is Nothing) Then
                ' The typed table starts empty. Merge below adds its columns and InitVars after it
                ' binds the column fields, so this order has to be kept.
                MyBase.Tables.Add(New clsDbtblPalletStatus.clsDttblPalletStatus(ds.Tables("tblPalletStatus")))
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
            ' Without an embedded schema, the schema is read straight into this set.
            Me.ReadXmlSchema(New Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data only after the schema is in place.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> Public ReadOnly Property tblPalletStatus() As clsDbtblPalletStatus.clsDttblPalletStatus
        Get
            Return Me.dttblPalletStatus
        End Get
    End Property

    ''' <summary>
    ''' Kept in a field so Clone can carry it over; InitClass sets it to IncludeSchema.
    ''' </summary>
    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same collection as the base; it is shadowed only to hide it from designer
    ''' serialization, as Relations is below.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the default schema the same way the public constructor does, but without hooking
    ''' the schema-change handler.
    ''' </summary>
    <DebuggerStepThrough()> Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone copies the schema. InitVars then rebinds the table field and its columns to
    ''' the clone's own table, and the serialization mode is copied across.
    ''' </summary>
    <DebuggerStepThrough()> Public Overrides Function Clone() As DataSet
        Dim cln As clsDstblPalletStatus = CType(MyBase.Clone, clsDstblPalletStatus)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps the designer from serializing Tables, and the same holds for
    ''' Relations.
    ''' </summary>
    <DebuggerStepThrough()> Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <DebuggerStepThrough()> Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' With an embedded schema, Reset clears this set and the whole XML is read into a temporary
    ''' DataSet. The same add, copy, merge and rebind steps as in the serialization constructor then
    ''' follow.
    ''' </summary>
    <DebuggerStepThrough()> Protected Overrides Sub ReadXmlSerializable(ByVal reader As Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As DataSet = New DataSet
            ds.ReadXml(reader)
            If Not (ds.Tables("tblPalletStatus") Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblPalletStatus.clsDttblPalletStatus(ds.Tables("tblPalletStatus")))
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
            ' Otherwise the XML is read straight into this set and the field is rebound
            ' afterwards.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <DebuggerStepThrough()> Protected Overrides Function GetSchemaSerializable() As Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream so the reader parses the schema just written instead of starting at
        ' its end.
        stream.Position = 0
        Return Xml.Schema.XmlSchema.Read(New Xml.XmlTextReader(stream), Nothing)
    End Function

    <DebuggerStepThrough()> Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' The cast fails if a table with that name exists but is not a clsDttblPalletStatus. When
    ''' initTable is True, the table's column fields are rebound too.
    ''' </summary>
    <DebuggerStepThrough()> Friend Sub InitVars(ByVal initTable As Boolean)
        Me.dttblPalletStatus = CType(MyBase.Tables("tblPalletStatus"), clsDbtblPalletStatus.clsDttblPalletStatus)
        If (initTable = True) Then
            If Not (Me.dttblPalletStatus Is Nothing) Then
                Me.dttblPalletStatus.InitVars()
            End If
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub InitClass()
        Me.DataSetName = "tblPalletStatus"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/tblPalletStatus.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        Me.dttblPalletStatus = New clsDbtblPalletStatus.clsDttblPalletStatus()
        MyBase.Tables.Add(Me.dttblPalletStatus)
    End Sub

    <DebuggerStepThrough()> Private Function ShouldSerializetblPalletStatus() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only removals matter here: InitVars then yields Nothing for a removed table, or rebinds to
    ''' whichever table now has that name.
    ''' </summary>
    <DebuggerStepThrough()> Private Sub SchemaChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        If (e.Action = CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Describes this set as a complex type holding any element from its namespace, and registers
    ''' its schema in xs unless a matching copy is found.
    ''' </summary>
    <DebuggerStepThrough()> Public Shared Function GetTypedDataSetSchema(ByVal xs As Xml.Schema.XmlSchemaSet) As Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDstblPalletStatus = New clsDstblPalletStatus()
        Dim type As Xml.Schema.XmlSchemaComplexType = New Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Xml.Schema.XmlSchemaSequence = New Xml.Schema.XmlSchemaSequence()
        Dim any As Xml.Schema.XmlSchemaAny = New Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Each schema already in xs under the same target namespace is written to s2 and compared
        ' with this one in s1, and their lengths must match first. For two 500-byte schemas, the
        ' inner loop reads byte pairs until a pair differs or s1 reaches position 500. Reaching
        ' 500 returns the type without adding the schema again.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' Both streams are closed on every path, including the early return.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' No matching schema was found, or none existed for the namespace, so this one is added.
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub tblPalletStatusRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblPalletStatus.clsDttblPalletStatusRowChangeEventArgs)

End Class
