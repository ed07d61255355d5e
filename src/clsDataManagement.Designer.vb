Partial Friend NotInheritable Class clsDbtblRegistration
	Inherits Object
	
	Partial Friend Class clsDrtblRegistration
		Inherits System.Data.DataRow
		
		Private m_dttblRegistration As clsDttblRegistration
		
		Public Function IsFaxNull() As Boolean
			Return IsNull(m_dttblRegistration.FaxColumn)
		End Function
		
		Public Sub SetFaxNull()
			Me(m_dttblRegistration.FaxColumn) = System.Convert.DBNull
		End Sub
		
		Public Property Email() As String
			Get
				Try 
					Return CType(Me(m_dttblRegistration.EmailColumn),String)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'Email' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(m_dttblRegistration.EmailColumn) = value
			End Set
		End Property
		
		Public Function IsEmailNull() As Boolean
			Return IsNull(m_dttblRegistration.EmailColumn)
		End Function
		
		Public Sub SetEmailNull()
			Me(m_dttblRegistration.EmailColumn) = System.Convert.DBNull
		End Sub
		
		Public Property Note() As String
			Get
				Try 
					Return CType(Me(m_dttblRegistration.NoteColumn),String)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'Note' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(m_dttblRegistration.NoteColumn) = value
			End Set
		End Property
		
		Public Function IsNoteNull() As Boolean
			Return IsNull(m_dttblRegistration.NoteColumn)
		End Function
		
		Public Sub SetNoteNull()
			Me(m_dttblRegistration.NoteColumn) = System.Convert.DBNull
		End Sub
		
		Public Property Tax() As Single
			Get
				Try 
					Return CType(Me(m_dttblRegistration.TaxColumn),Single)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'Tax' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(m_dttblRegistration.TaxColumn) = value
			End Set
		End Property
		
		Public Function IsTaxNull() As Boolean
			Return IsNull(m_dttblRegistration.TaxColumn)
		End Function
		
		Public Sub SetTaxNull()
			Me(m_dttblRegistration.TaxColumn) = System.Convert.DBNull
		End Sub
		
		Public Property Password() As String
			Get
				Try 
					Return CType(Me(m_dttblRegistration.PasswordColumn),String)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'Password' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(m_dttblRegistration.PasswordColumn) = value
			End Set
		End Property
		
		Public Function IsPasswordNull() As Boolean
			Return IsNull(m_dttblRegistration.PasswordColumn)
		End Function
		
		Public Sub SetPasswordNull()
			Me(m_dttblRegistration.PasswordColumn) = System.Convert.DBNull
		End Sub
		
		Public Property Expired() As Boolean
			Get
				Try 
					Return CType(Me(m_dttblRegistration.ExpiredColumn),Boolean)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'Expired' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(m_dttblRegistration.ExpiredColumn) = value
			End Set
		End Property
		
		Public Function IsExpiredNull() As Boolean
			Return IsNull(m_dttblRegistration.ExpiredColumn)
		End Function
		
		Public Sub SetExpiredNull()
			Me(m_dttblRegistration.ExpiredColumn) = System.Convert.DBNull
		End Sub
		
		Public Property SnapshotPassword() As String
			Get
				Try 
					Return CType(Me(m_dttblRegistration.SnapshotPasswordColumn),String)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'SnapshotPassword' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(m_dttblRegistration.SnapshotPasswordColumn) = value
			End Set
		End Property
		
		Public Function IsSnapshotPasswordNull() As Boolean
			Return IsNull(m_dttblRegistration.SnapshotPasswordColumn)
		End Function
		
		Public Sub SetSnapshotPasswordNull()
			Me(m_dttblRegistration.SnapshotPasswordColumn) = System.Convert.DBNull
		End Sub
		
		Public Property SSMA_TimeStamp() As Byte()
			Get
				Return CType(Me(m_dttblRegistration.SSMA_TimeStampColumn),Byte())
			End Get
			Set
				Me(m_dttblRegistration.SSMA_TimeStampColumn) = value
			End Set
		End Property
		
	End Class
	
	'''<summary>
	'''Row event argument class
	'''</summary>
	Friend Class clsDttblRegistrationRowChangeEventArgs
		Inherits System.EventArgs
		
		Private eventRow As clsDrtblRegistration
		
		Private eventAction As System.Data.DataRowAction
		
		Public Sub New(ByVal row As clsDrtblRegistration, ByVal action As System.Data.DataRowAction)
			MyBase.New
			Me.eventRow = row
			Me.eventAction = action
		End Sub
		
		Public ReadOnly Property Row() As clsDrtblRegistration
			Get
				Return Me.eventRow
			End Get
		End Property
		
		Public ReadOnly Property Action() As System.Data.DataRowAction
			Get
				Return Me.eventAction
			End Get
		End Property
	End Class
End Class

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Friend Class clsDstblRegistration
	Inherits System.Data.DataSet
	
	Private dttblRegistration As clsDbtblRegistration.clsDttblRegistration
	
	Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Public Sub New()
		MyBase.New
		Me.BeginInit
		Me.InitClass
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
		AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
		Me.EndInit
	End Sub
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context, false)
		If (Me.IsBinarySerialized(info, context) = true) Then
			Me.InitVars(false)
			Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
			AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
			AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
			Return
		End If
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
		If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
			Dim ds As System.Data.DataSet = New System.Data.DataSet
			ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
			If (Not (ds.Tables("tblRegistration")) Is Nothing) Then
				MyBase.Tables.Add(New clsDbtblRegistration.clsDttblRegistration(ds.Tables("tblRegistration")))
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
			Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
		End If
		Me.GetSerializationData(info, context)
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
		AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
	End Sub
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
	Public ReadOnly Property tblRegistration() As clsDbtblRegistration.clsDttblRegistration
		Get
			Return Me.dttblRegistration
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
		Dim cln As clsDstblRegistration = CType(MyBase.Clone,clsDstblRegistration)
		cln.InitVars
		cln.SchemaSerializationMode = Me.SchemaSerializationMode
		Return cln
	End Function
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function ShouldSerializeTables() As Boolean
		Return false
	End Function
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function ShouldSerializeRelations() As Boolean
		Return false
	End Function
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
		If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
			Me.Reset
			Dim ds As System.Data.DataSet = New System.Data.DataSet
			ds.ReadXml(reader)
			If (Not (ds.Tables("tblRegistration")) Is Nothing) Then
				MyBase.Tables.Add(New clsDbtblRegistration.clsDttblRegistration(ds.Tables("tblRegistration")))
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
			Me.ReadXml(reader)
			Me.InitVars
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
		Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
		Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
		stream.Position = 0
		Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
	End Function
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Friend Overloads Sub InitVars()
		Me.InitVars(true)
	End Sub
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Friend Overloads Sub InitVars(ByVal initTable As Boolean)
		Me.dttblRegistration = CType(MyBase.Tables("tblRegistration"),clsDbtblRegistration.clsDttblRegistration)
		If (initTable = true) Then
			If (Not (Me.dttblRegistration) Is Nothing) Then
				Me.dttblRegistration.InitVars
			End If
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Private Sub InitClass()
		Me.DataSetName = "tblRegistration"
		Me.Prefix = ""
		Me.Namespace = "http://tempuri.org/tblRegistration.xsd"
		Me.EnforceConstraints = true
		Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
		Me.dttblRegistration = New clsDbtblRegistration.clsDttblRegistration
		MyBase.Tables.Add(Me.dttblRegistration)
	End Sub
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Private Function ShouldSerializetblRegistration() As Boolean
		Return false
	End Function
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
		If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
			Me.InitVars
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerStepThrough()>  _
	Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
		Dim ds As clsDstblRegistration = New clsDstblRegistration
		Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
		Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
		Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
		any.Namespace = ds.Namespace
		sequence.Items.Add(any)
		type.Particle = sequence
		Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
		If xs.Contains(dsSchema.TargetNamespace) Then
			Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
			Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
			Try 
				Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
				dsSchema.Write(s1)
				Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
				Do While schemas.MoveNext
					schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
					s2.SetLength(0)
					schema.Write(s2)
					If (s1.Length = s2.Length) Then
						s1.Position = 0
						s2.Position = 0
						
						Do While ((s1.Position <> s1.Length)  _
									AndAlso (s1.ReadByte = s2.ReadByte))
							
							
						Loop
						If (s1.Position = s1.Length) Then
							Return type
						End If
					End If
					
				Loop
			Finally
				If (Not (s1) Is Nothing) Then
					s1.Close
				End If
				If (Not (s2) Is Nothing) Then
					s2.Close
				End If
			End Try
		End If
		xs.Add(dsSchema)
		Return type
	End Function
	
	Public Delegate Sub tblRegistrationRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblRegistration.clsDttblRegistrationRowChangeEventArgs)
	
End Class
