' Typed DataSet holding one clsDbtblBin.clsDttblBin table named tblBin, exposed through the tblBin
' property and cached in the dttblBin field. Construction, cloning, XML reading and
' deserialization all end by calling InitVars, so the cached field points at the table instance
' actually in Tables. SchemaChanged repeats this whenever a table or relation is removed. When the
' serialized data includes its schema, a temporary DataSet is read first and its tblBin is
' rewrapped as the typed table before the rest is merged in. GetTypedDataSetSchema publishes the
' schema to an XmlSchemaSet without adding an identical copy twice.
Option Strict Off
Option Explicit On

Imports System.Xml

Friend Class clsDstblBin
	Inherits DataSet
	
    ''' <summary>
    ''' Cached reference to the typed table; it stays accurate only while InitVars is rerun after
    ''' Tables changes.
    ''' </summary>
    Private dttblBin As clsDbtblBin.clsDttblBin

    ''' <summary>
    ''' Handler signature for row-change events that carry the typed row and its action.
    ''' </summary>
    Public Delegate Sub tblBinRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblBin.clsDttblBinRowChangeEventArgs)
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Public Sub New()
		MyBase.New()
		' InitClass runs between BeginInit and EndInit so the table is added as one initialization
		' step. The schema handlers are attached afterwards.
		Me.BeginInit
		Me.InitClass
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
		AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
		Me.EndInit
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		' Passing False tells the base constructor not to build the schema itself, leaving that to
		' the branches below.
		MyBase.New(info, context, false)
		' For binary serialization the base has already restored the tables, so only the cached
		' field is rebound. InitVars(False) skips reinitialising the table itself.
		If (Me.IsBinarySerialized(info, context) = true) Then
			Me.InitVars(false)
			Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
			AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
			AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
			Return
		End If
		' For XML serialization the schema travels as a string stored under the XmlSchema key.
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
		If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
			Dim ds As System.Data.DataSet = New System.Data.DataSet()
			ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
			' The tblBin table from the temporary set is wrapped in the typed table class before
			' being added, so Tables holds the typed instance rather than a plain DataTable. Any
			' other content arrives through the Merge below with MissingSchemaAction.Add.
			If (Not (ds.Tables("tblBin")) Is Nothing) Then
				MyBase.Tables.Add(New clsDbtblBin.clsDttblBin(ds.Tables("tblBin")))
			End If
			' Dataset-level settings are copied so the restored set matches the serialized one
			' rather than the defaults.
			Me.DataSetName = ds.DataSetName
			Me.Prefix = ds.Prefix
			Me.Namespace = ds.Namespace
			Me.Locale = ds.Locale
			Me.CaseSensitive = ds.CaseSensitive
			Me.EnforceConstraints = ds.EnforceConstraints
			Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
			Me.InitVars
		Else
			Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
		End If
		' Row data is loaded only after the schema exists, whichever branch ran.
		Me.GetSerializationData(info, context)
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
		AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
	End Sub

	<System.ComponentModel.Browsable(false),  _
	 System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
	Public ReadOnly Property tblBin() As clsDbtblBin.clsDttblBin
        Get
            Return Me.dttblBin
        End Get
	End Property

    ''' <summary>
    ''' Backing field for the overridden property, defaulting to IncludeSchema; Clone copies it
    ''' explicitly.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

	<System.ComponentModel.BrowsableAttribute(True),  _
	 System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
	Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
		Get
			Return Me._schemaSerializationMode
		End Get
		Set
			Me._schemaSerializationMode = value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
		Get
			Return MyBase.Tables
		End Get
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
		Get
			Return MyBase.Relations
		End Get
	End Property
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Sub InitializeDerivedDataSet()
		' Hook the base DataSet can call to build the typed schema; it uses the same InitClass as
		' the public constructor.
		Me.BeginInit
		Me.InitClass
		Me.EndInit
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Public Overrides Function Clone() As System.Data.DataSet
        ' InitVars rebinds the clone's cached field to the tblBin in the clone's own Tables
        ' collection. The mode is copied because it lives in a private field.
        Dim cln As clsDstblBin = CType(MyBase.Clone, clsDstblBin)
		cln.InitVars
		cln.SchemaSerializationMode = Me.SchemaSerializationMode
		Return cln
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function ShouldSerializeTables() As Boolean
		' Returning False keeps the designer from serializing Tables and Relations, since
		' InitClass rebuilds them.
		Return false
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function ShouldSerializeRelations() As Boolean
		Return false
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
		If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
			' Reset clears the existing tables before the incoming schema and data are read, so
			' the set is rebuilt from the reader alone.
			Me.Reset
            Dim ds As DataSet = New DataSet()
			ds.ReadXml(reader)
			If (Not (ds.Tables("tblBin")) Is Nothing) Then
				MyBase.Tables.Add(New clsDbtblBin.clsDttblBin(ds.Tables("tblBin")))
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
			' Without an embedded schema the reader is applied to the current schema, and then the
			' cached table field is rebound.
			Me.ReadXml(reader)
			Me.InitVars
		End If
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        WriteXmlSchema(New XmlTextWriter(stream, Nothing))
		' Rewind after writing; otherwise XmlSchema.Read would start at the end of the stream and
		' find no content.
		stream.Position = 0
		Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Friend Overloads Sub InitVars()
		Me.InitVars(true)
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The table is looked up by name. If no tblBin is present the field becomes Nothing, and
        ' the table's own InitVars runs only for a found table when initTable is True.
        Me.dttblBin = CType(MyBase.Tables("tblBin"), clsDbtblBin.clsDttblBin)
		If (initTable = true) Then
			If (Not (Me.dttblBin) Is Nothing) Then
				Me.dttblBin.InitVars
			End If
		End If
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Private Sub InitClass()
		Me.DataSetName = "tblBin"
		Me.Prefix = ""
		Me.Namespace = "http://tempuri.org/tblBin.xsd"
		Me.EnforceConstraints = true
		Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.dttblBin = New clsDbtblBin.clsDttblBin()
		' Adding the table to the base collection makes it the tblBin that later InitVars calls
		' find by name.
		MyBase.Tables.Add(Me.dttblBin)
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Private Function ShouldSerializetblBin() As Boolean
		Return false
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
		' Only removals matter: a removed tblBin must not stay cached, so InitVars resets the
		' field, to Nothing if the table is gone.
		If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
			Me.InitVars
		End If
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDstblBin = New clsDstblBin()
		' The returned complex type is an xs:any sequence limited to this set's namespace, so the
		' data is described only by reference to the schema added to xs.
		Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
		Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
		Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
		any.Namespace = ds.Namespace
		sequence.Items.Add(any)
		type.Particle = sequence
		Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
		' Any schema already registered for the namespace is written to memory and compared byte
		' by byte with this one. A match returns without adding a duplicate.
		If xs.Contains(dsSchema.TargetNamespace) Then
			Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
			Try 
				Dim schema As System.Xml.Schema.XmlSchema = Nothing
				dsSchema.Write(s1)
				Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
				Do While schemas.MoveNext
					schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
					s2.SetLength(0)
					schema.Write(s2)
					' Lengths are compared first; for example, a 500-byte schema checked against a
					' 498-byte one skips the byte loop entirely.
					If (s1.Length = s2.Length) Then
						s1.Position = 0
						s2.Position = 0
						
						' Both streams advance together, stopping at the end of s1 or at the first
						' differing byte. Reaching the end of s1 is treated as identical.
						Do While ((s1.Position <> s1.Length)  _
									AndAlso (s1.ReadByte = s2.ReadByte))
							
							
						Loop
						If (s1.Position = s1.Length) Then
							Return type
						End If
					End If
					
				Loop
			Finally
				' Closing in Finally releases both streams on the early Return path as well.
				If (Not (s1) Is Nothing) Then
					s1.Close
				End If
				If (Not (s2) Is Nothing) Then
					s2.Close
				End If
			End Try
		End If
		' This is reached when no registered schema for the namespace matched, or when none
		' existed.
		xs.Add(dsSchema)
        Return type
    End Function
	
End Class
