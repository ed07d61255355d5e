' Provides a strongly typed row and row-change event arguments for the "tblPalletAuto" table, plus
' a DataSet subclass whose only table at construction is that table. The data set builds the table
' in InitClass and keeps it in a cached field. InitVars re-binds that field after deserialization,
' cloning, XML reading, or removal of a table or relation. Deserialization and XML reading either
' rebuild the schema from an embedded copy and merge the data in, or load schema and data
' directly, depending on the schema serialization mode. GetTypedDataSetSchema describes the data
' set as an XML schema type and adds the data set's schema to a schema set only when no
' byte-identical copy is already registered for that namespace.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema

Partial Friend NotInheritable Class clsDbtblPalletAuto

    Partial Friend Class clsDrtblPalletAuto
        Inherits DataRow

#Region "Public Properties"

        ''' <summary>
        ''' The getter converts the stored cell with CType, so the cell must hold a number; a DBNull
        ''' cell makes the conversion throw InvalidCastException.
        ''' </summary>
        Public Property fldPalletAutoMaxSize() As Long
            Get
                Return CType(Me(Me.m_dttblPalletAuto.fldPalletAutoMaxSizeColumn), Long)
            End Get
            Set(ByVal Value As Long)
                ' Writing through the DataRow indexer applies the column's type and constraint
                ' checks and raises the table's column-change events, just as an untyped
                ' assignment would.
                Me(Me.m_dttblPalletAuto.fldPalletAutoMaxSizeColumn) = Value
            End Set
        End Property

        Public Property fldPalletAutoSpeciesID() As Long
            Get
                Return CType(Me(Me.m_dttblPalletAuto.fldPalletAutoSpeciesIDColumn), Long)
            End Get
            Set(ByVal Value As Long)
                Me(Me.m_dttblPalletAuto.fldPalletAutoSpeciesIDColumn) = Value
            End Set
        End Property

        Public Property fldPalletAutoCompleted() As Boolean
            Get
                Return CType(Me(Me.m_dttblPalletAuto.fldPalletAutoCompletedColumn), Boolean)
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dttblPalletAuto.fldPalletAutoCompletedColumn) = Value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Carries the typed row together with the DataRowAction (add, change, delete and so on) for
    ''' handlers of the tblPalletAutoRowChangeEventHandler delegate declared at the end of the data
    ''' set.
    ''' </summary>
    Friend Class clsDttblPalletAutoRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrtblPalletAuto
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrtblPalletAuto, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblPalletAuto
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

Friend Class clsDstblPalletAuto
    Inherits DataSet

    Private dttblPalletAuto As clsDbtblPalletAuto.clsDttblPalletAuto
    ''' <summary>
    ''' Defaults to IncludeSchema, so serialized output embeds the schema unless a caller switches
    ''' modes; Clone copies this field explicitly because the base clone does not carry it.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        ' BeginInit/EndInit bracket InitClass so the table is added as one initialization step;
        ' the schema handlers are attached only afterwards, so adding the table does not trigger
        ' SchemaChanged.
        BeginInit()
        InitClass()
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
        EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' Passing False tells the base constructor not to build the schema itself, leaving schema
        ' reconstruction to the branches below.
        MyBase.New(info, context, False)
        ' In binary form the base has already restored the tables, so only the cached field is
        ' re-bound; InitVars(False) skips re-initializing the table's own column references.
        If (Me.IsBinarySerialized(info, context) = True) Then
            InitVars(False)
            Dim schemaChangedHandler1 As CollectionChangeEventHandler = AddressOf SchemaChanged
            AddHandler Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With an embedded schema, the schema is read into a plain DataSet first. The table named
        ' "tblPalletAuto" is then rewrapped as the typed table, so the cached field gets the typed
        ' class rather than a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblPalletAuto")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblPalletAuto.clsDttblPalletAuto(ds.Tables("tblPalletAuto")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add brings across any other tables or columns in the embedded
            ' schema that the typed table did not already define.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without an embedded schema, the schema is read straight into this data set, and the
            ' cached field is not re-bound in this branch.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data only after the schema exists in either branch, so the rows have
        ' matching columns to land in.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property tblPalletAuto() As clsDbtblPalletAuto.clsDttblPalletAuto
        Get
            Return Me.dttblPalletAuto
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(True), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overrides Function Clone() As DataSet
        ' The base clone yields a new instance of this class with the schema copied, but the
        ' cached field in that copy is unset until InitVars finds the cloned table by name.
        Dim cln As clsDstblPalletAuto = CType(MyBase.Clone, clsDstblPalletAuto)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps designers from writing the Tables collection out; the table comes
        ' from InitClass instead.
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears existing tables first, so adding the rebuilt "tblPalletAuto" table
            ' cannot collide with a table of the same name.
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblPalletAuto")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbtblPalletAuto.clsDttblPalletAuto(ds.Tables("tblPalletAuto")))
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
            ' ReadXml fills the existing typed table, and InitVars then refreshes the cached field
            ' in case the read changed the schema.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        ' Passing Nothing as the encoding lets the writer use its default. Rewinding to position 0
        ' is required, or XmlSchema.Read would start at the end of the stream and find nothing.
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Returns Nothing in the field when no table has that name. If a table with that name
        ' exists but is not the typed class, the conversion throws.
        Me.dttblPalletAuto = CType(MyBase.Tables("tblPalletAuto"), clsDbtblPalletAuto.clsDttblPalletAuto)
        If (initTable = True) Then
            If (Not (Me.dttblPalletAuto) Is Nothing) Then
                Me.dttblPalletAuto.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        Me.DataSetName = "tblPalletAuto"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/tblPalletAuto.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        Me.dttblPalletAuto = New clsDbtblPalletAuto.clsDttblPalletAuto()
        MyBase.Tables.Add(Me.dttblPalletAuto)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializetblPalletAuto() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        ' Only removals matter: after a table is removed, the field would otherwise keep pointing
        ' at a table that is no longer in the collection, so it is re-looked-up (and becomes
        ' Nothing if the table is gone).
        If (e.Action = CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
        Dim ds As clsDstblPalletAuto = New clsDstblPalletAuto
        Dim type As XmlSchemaComplexType = New XmlSchemaComplexType
        Dim sequence As XmlSchemaSequence = New XmlSchemaSequence
        ' The returned type accepts any element from the data set's namespace, and the actual
        ' element definitions live in the schema added to the set.
        Dim any As XmlSchemaAny = New XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As XmlSchema = ds.GetSchemaSerializable
        ' A schema already registered under the same target namespace is compared byte-for-byte
        ' with this data set's serialized schema, so an identical copy is not added twice.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Length is a cheap first filter; only equal-length schemas get the byte loop.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        ' For two 1200-byte schemas that first differ at the tenth byte, the loop
                        ' stops with s1.Position at 10, which is not 1200, so the next registered
                        ' schema is tried.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                Loop
            Finally
                ' The Finally block closes both streams even when a match causes the early Return.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace was absent or no registered schema matched, so the data set's
        ' schema joins the set before the type is returned.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Signature for handlers of row-change notifications that carry
    ''' clsDttblPalletAutoRowChangeEventArgs.
    ''' </summary>
    Public Delegate Sub tblPalletAutoRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblPalletAuto.clsDttblPalletAutoRowChangeEventArgs)

End Class
