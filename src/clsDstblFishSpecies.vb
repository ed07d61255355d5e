Imports System.Runtime.Serialization
Imports System.Xml

Partial Friend NotInheritable Class clsDbtblFishSpecies
    
	Partial Friend Class clsDttblFishSpecies
		Inherits TypedTableBase(Of clsDrtblFishSpecies)
		
		''' <summary>
		''' Each of these fields holds a DataColumn that InitClass creates and adds to Columns; they
		''' stay Nothing until InitClass has run.
		''' </summary>
		Private m_dcFishSpeciesID As DataColumn
		
		Private m_dcFishSpeciesCommonName As DataColumn
		
		Private m_dcFishSpeciesName As DataColumn
		
		Private m_dcFishSpeciesKg As DataColumn
		
		Private m_dcFishSpeciesIDMatch As DataColumn
		
		Private m_dcFishSpeciesReject As DataColumn
		
		Private m_dcSSMA_TimeStamp As DataColumn
		
		''' <summary>
		''' These four typed events are raised after the matching base DataTable handler has run,
		''' and only when at least one handler is attached.
		''' </summary>
		Public Event tblFishSpeciesRowChanging As tblFishSpeciesRowChangeEventHandler
		
		Public Event tblFishSpeciesRowChanged As tblFishSpeciesRowChangeEventHandler
		
		Public Event tblFishSpeciesRowDeleting As tblFishSpeciesRowChangeEventHandler
		
		Public Event tblFishSpeciesRowDeleted As tblFishSpeciesRowChangeEventHandler
		
		''' <summary>
		''' Builds the schema by creating seven columns, setting whether each accepts DBNull, and
		''' adding them in a fixed order, which fixes their ordinal positions. FishSpeciesID and
		''' SSMA_TimeStamp reject DBNull, so a new row needs values for both before it can be added.
		''' The other five accept DBNull and are read through the row's Is...Null checks.
		''' </summary>
		Private Sub InitClass()
			Me.m_dcFishSpeciesID = New DataColumn("FishSpeciesID", GetType(Integer), Nothing, MappingType.Element)
			Me.m_dcFishSpeciesID.AllowDBNull = false
			Me.Columns.Add(Me.m_dcFishSpeciesID)
			Me.m_dcFishSpeciesCommonName = New DataColumn("FishSpeciesCommonName", GetType(String), Nothing, MappingType.Element)
			Me.m_dcFishSpeciesCommonName.AllowDBNull = true
			Me.Columns.Add(Me.m_dcFishSpeciesCommonName)
			Me.m_dcFishSpeciesName = New DataColumn("FishSpeciesName", GetType(String), Nothing, MappingType.Element)
			Me.m_dcFishSpeciesName.AllowDBNull = true
			Me.Columns.Add(Me.m_dcFishSpeciesName)
			Me.m_dcFishSpeciesKg = New DataColumn("FishSpeciesKg", GetType(Boolean), Nothing, MappingType.Element)
			Me.m_dcFishSpeciesKg.AllowDBNull = true
			Me.Columns.Add(Me.m_dcFishSpeciesKg)
			Me.m_dcFishSpeciesIDMatch = New DataColumn("FishSpeciesIDMatch", GetType(Integer), Nothing, MappingType.Element)
			Me.m_dcFishSpeciesIDMatch.AllowDBNull = true
			Me.Columns.Add(Me.m_dcFishSpeciesIDMatch)
			Me.m_dcFishSpeciesReject = New DataColumn("FishSpeciesReject", GetType(Boolean), Nothing, MappingType.Element)
			Me.m_dcFishSpeciesReject.AllowDBNull = true
			Me.Columns.Add(Me.m_dcFishSpeciesReject)
			' SSMA_TimeStamp holds a byte array and does not accept DBNull, so every row added to
			' the table must carry a value here.
			Me.m_dcSSMA_TimeStamp = New DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, MappingType.Element)
			Me.m_dcSSMA_TimeStamp.AllowDBNull = false
			Me.Columns.Add(Me.m_dcSSMA_TimeStamp)
		End Sub
		
		''' <summary>
		''' NewRow creates its row through NewRowFromBuilder, so this cast to clsDrtblFishSpecies
		''' succeeds. The row is detached until it is added to Rows.
		''' </summary>
		Public Function NewtblFishSpeciesRow() As clsDrtblFishSpecies
			Return CType(Me.NewRow,clsDrtblFishSpecies)
		End Function
		
		''' <summary>
		''' Overriding this makes every row the table builds, whether through NewRow, loading or
		''' merging, a clsDrtblFishSpecies.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New clsDrtblFishSpecies(builder)
		End Function
		
		''' <summary>
		''' Tells the base table which row class to use when it builds typed row arrays.
		''' </summary>
		Protected Overrides Function GetRowType() As System.Type
			Return GetType(clsDrtblFishSpecies)
		End Function
		
		''' <summary>
		''' The base call runs first, so ordinary RowChanged subscribers see the change before the
		''' typed event fires. The typed arguments wrap the same row, cast to clsDrtblFishSpecies,
		''' with the same action. The check on the hidden event field skips building arguments when
		''' nothing is subscribed.
		''' </summary>
		Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowChanged(e)
			If (Not (Me.tblFishSpeciesRowChangedEvent) Is Nothing) Then
				RaiseEvent tblFishSpeciesRowChanged(Me, New clsDttblFishSpeciesRowChangeEventArgs(CType(e.Row,clsDrtblFishSpecies),e.Action))
			End If
		End Sub
		
		''' <summary>
		''' Same pattern as OnRowChanged, but it runs before the change is applied, and an exception
		''' thrown by a handler propagates to the code making the change.
		''' </summary>
		Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowChanging(e)
			If (Not (Me.tblFishSpeciesRowChangingEvent) Is Nothing) Then
				RaiseEvent tblFishSpeciesRowChanging(Me, New clsDttblFishSpeciesRowChangeEventArgs(CType(e.Row,clsDrtblFishSpecies),e.Action))
			End If
		End Sub
		
		''' <summary>
		''' Raised after the row has been marked deleted, once the base handler has run.
		''' </summary>
		Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowDeleted(e)
			If (Not (Me.tblFishSpeciesRowDeletedEvent) Is Nothing) Then
				RaiseEvent tblFishSpeciesRowDeleted(Me, New clsDttblFishSpeciesRowChangeEventArgs(CType(e.Row,clsDrtblFishSpecies),e.Action))
			End If
		End Sub
		
		''' <summary>
		''' Raised before deletion, once the base handler has run, with the row still readable.
		''' </summary>
		Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowDeleting(e)
			If (Not (Me.tblFishSpeciesRowDeletingEvent) Is Nothing) Then
				RaiseEvent tblFishSpeciesRowDeleting(Me, New clsDttblFishSpeciesRowChangeEventArgs(CType(e.Row,clsDrtblFishSpecies),e.Action))
			End If
		End Sub
		
		''' <summary>
		''' Rows.Remove takes the row out of the collection outright instead of marking it Deleted,
		''' so no pending delete remains for a later update to send.
		''' </summary>
		Public Sub RemovetblFishSpeciesRow(ByVal row As clsDrtblFishSpecies)
			Me.Rows.Remove(row)
		End Sub
		
		Public Delegate Sub tblFishSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblFishSpeciesRowChangeEventArgs)
		
	End Class
	
	'''<summary>
	'''Represents strongly named DataRow class.
	'''</summary>
	Friend Class clsDrtblFishSpecies
		Inherits DataRow
		
		''' <summary>
		''' Owning table, captured once in the constructor; every column lookup in this class goes
		''' through it.
		''' </summary>
		Private m_dttblFishSpecies As clsDttblFishSpecies
		
		''' <summary>
		''' The base constructor has already attached the row to its table, so Me.Table is set by
		''' the time the cast runs. The cast only succeeds because NewRowFromBuilder on the typed
		''' table is what calls this constructor.
		''' </summary>
		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
			Me.m_dttblFishSpecies = CType(Me.Table,clsDttblFishSpecies)
		End Sub
		
		''' <summary>
		''' There is no DBNull guard because the column rejects DBNull. Reading it on a new row
		''' before any value is assigned still fails, with a plain InvalidCastException rather than
		''' a StrongTypingException.
		''' </summary>
		Public Property FishSpeciesID() As Integer
			Get
				Return CType(Me(Me.m_dttblFishSpecies.FishSpeciesIDColumn),Integer)
			End Get
			Set
				Me(Me.m_dttblFishSpecies.FishSpeciesIDColumn) = value
			End Set
		End Property
		
		''' <summary>
		''' When the stored value is DBNull, the cast throws InvalidCastException, and the getter
		''' rethrows it as a StrongTypingException with the original as inner exception. Callers
		''' should test IsFishSpeciesCommonNameNull before reading.
		''' </summary>
		Public Property FishSpeciesCommonName() As String
			Get
				Try 
					Return CType(Me(Me.m_dttblFishSpecies.FishSpeciesCommonNameColumn),String)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'FishSpeciesCommonName' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.m_dttblFishSpecies.FishSpeciesCommonNameColumn) = value
			End Set
		End Property
		
		''' <summary>
		''' Tests the row's current value for DBNull, so callers can branch before the getter would
		''' throw.
		''' </summary>
		Public Function IsFishSpeciesCommonNameNull() As Boolean
			Return Me.IsNull(Me.m_dttblFishSpecies.FishSpeciesCommonNameColumn)
		End Function
		
		''' <summary>
		''' Convert.DBNull is DBNull.Value. After this call, the getter throws StrongTypingException
		''' until a real string is assigned.
		''' </summary>
		Public Sub SetFishSpeciesCommonNameNull()
			Me(Me.m_dttblFishSpecies.FishSpeciesCommonNameColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary>
		''' Same DBNull handling as FishSpeciesCommonName: test IsFishSpeciesNameNull before
		''' reading.
		''' </summary>
		Public Property FishSpeciesName() As String
			Get
				Try 
					Return CType(Me(Me.m_dttblFishSpecies.FishSpeciesNameColumn),String)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'FishSpeciesName' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.m_dttblFishSpecies.FishSpeciesNameColumn) = value
			End Set
		End Property
		
		Public Function IsFishSpeciesNameNull() As Boolean
			Return Me.IsNull(Me.m_dttblFishSpecies.FishSpeciesNameColumn)
		End Function
		
		Public Sub SetFishSpeciesNameNull()
			Me(Me.m_dttblFishSpecies.FishSpeciesNameColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary>
		''' Boolean column that accepts DBNull, so it is three-state: True, False or null. A null
		''' value is not read back as False; the getter throws StrongTypingException instead.
		''' </summary>
		Public Property FishSpeciesKg() As Boolean
			Get
				Try 
					Return CType(Me(Me.m_dttblFishSpecies.FishSpeciesKgColumn),Boolean)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'FishSpeciesKg' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.m_dttblFishSpecies.FishSpeciesKgColumn) = value
			End Set
		End Property
		
		Public Function IsFishSpeciesKgNull() As Boolean
			Return Me.IsNull(Me.m_dttblFishSpecies.FishSpeciesKgColumn)
		End Function
		
		Public Sub SetFishSpeciesKgNull()
			Me(Me.m_dttblFishSpecies.FishSpeciesKgColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary>
		''' A DBNull match is never read back as 0. The getter throws StrongTypingException, so
		''' IsFishSpeciesIDMatchNull must be checked first.
		''' </summary>
		Public Property FishSpeciesIDMatch() As Integer
			Get
				Try 
					Return CType(Me(Me.m_dttblFishSpecies.FishSpeciesIDMatchColumn),Integer)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'FishSpeciesIDMatch' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.m_dttblFishSpecies.FishSpeciesIDMatchColumn) = value
			End Set
		End Property
		
		Public Function IsFishSpeciesIDMatchNull() As Boolean
			Return Me.IsNull(Me.m_dttblFishSpecies.FishSpeciesIDMatchColumn)
		End Function
		
		''' <summary>
		''' Clears the match back to DBNull; after this, IsFishSpeciesIDMatchNull returns True.
		''' </summary>
		Public Sub SetFishSpeciesIDMatchNull()
			Me(Me.m_dttblFishSpecies.FishSpeciesIDMatchColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary>
		''' Three-state like FishSpeciesKg: DBNull raises StrongTypingException rather than reading
		''' as False.
		''' </summary>
		Public Property FishSpeciesReject() As Boolean
			Get
				Try 
					Return CType(Me(Me.m_dttblFishSpecies.FishSpeciesRejectColumn),Boolean)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'FishSpeciesReject' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.m_dttblFishSpecies.FishSpeciesRejectColumn) = value
			End Set
		End Property
		
		Public Function IsFishSpeciesRejectNull() As Boolean
			Return Me.IsNull(Me.m_dttblFishSpecies.FishSpeciesRejectColumn)
		End Function
		
		Public Sub SetFishSpeciesRejectNull()
			Me(Me.m_dttblFishSpecies.FishSpeciesRejectColumn) = System.Convert.DBNull
		End Sub
        
        ''' <summary>
        ''' No DBNull guard because the column rejects DBNull. The getter returns whatever array the
        ''' row holds.
        ''' </summary>
        Public Property SSMA_TimeStamp() As Byte()
            Get
                Return CType(Me(Me.m_dttblFishSpecies.SSMA_TimeStampColumn), Byte())
            End Get
            Set(value As Byte())
                Me(Me.m_dttblFishSpecies.SSMA_TimeStampColumn) = value
            End Set
        End Property
		
	End Class
	
	'''<summary>
	'''Row event argument class
	'''</summary>
	Friend Class clsDttblFishSpeciesRowChangeEventArgs
		Inherits EventArgs
		
		''' <summary>
		''' Set only in the constructor, so a handler sees the row and action exactly as they were
		''' when the event was raised.
		''' </summary>
		Private eventRow As clsDrtblFishSpecies
		
		Private eventAction As DataRowAction
		
		Public Sub New(ByVal row As clsDrtblFishSpecies, ByVal action As DataRowAction)
			MyBase.New
			Me.eventRow = row
			Me.eventAction = action
		End Sub
		
		Public ReadOnly Property Row() As clsDrtblFishSpecies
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

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Friend Class clsDstblFishSpecies
	Inherits DataSet
	
	''' <summary>
	''' Cached reference to the typed table. InitVars re-reads it from the base Tables collection
	''' after deserialization, cloning, XML reads and table removal, because those can replace or
	''' drop the instance.
	''' </summary>
	Private dttblFishSpecies As clsDbtblFishSpecies.clsDttblFishSpecies
	
	''' <summary>
	''' Starts at IncludeSchema, and InitClass sets the same value. Clone copies it to the new
	''' instance.
	''' </summary>
	Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Public Sub New()
		MyBase.New
		Me.BeginInit
		Me.InitClass
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
		AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
		Me.EndInit
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
		MyBase.New(info, context, false)
		If (Me.IsBinarySerialized(info, context) = true) Then
			Me.InitVars(false)
			Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
			AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
			AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
			Return
		End If
		' The serialized payload carries the schema as an XML string under the key XmlSchema.
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
		' With IncludeSchema, the schema is parsed into a plain DataSet, and the table is rebuilt
		' as the typed class from that definition. The DataSet-level settings are then copied, and
		' Merge with MissingSchemaAction.Add brings in anything else the schema defines.
		' Otherwise, the schema is read straight into this instance.
		If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
			Dim ds As DataSet = New DataSet()
			ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
			' If the schema has no tblFishSpecies table, none is added, and after InitVars the
			' tblFishSpecies property returns Nothing.
			If (Not (ds.Tables("tblFishSpecies")) Is Nothing) Then
				MyBase.Tables.Add(New clsDbtblFishSpecies.clsDttblFishSpecies(ds.Tables("tblFishSpecies")))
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
			Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
		End If
		' Loads the row data, so it must come after the schema is in place.
		Me.GetSerializationData(info, context)
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
		AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
	End Sub
	
	<System.ComponentModel.Browsable(false),  _
	 System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
	Public ReadOnly Property tblFishSpecies() As clsDbtblFishSpecies.clsDttblFishSpecies
		Get
			Return Me.dttblFishSpecies
		End Get
	End Property
	
	<System.ComponentModel.BrowsableAttribute(true),  _
	 System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
	Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
		Get
			Return Me._schemaSerializationMode
		End Get
		Set
			Me._schemaSerializationMode = value
		End Set
	End Property
	
	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public Shadows ReadOnly Property Tables() As DataTableCollection
		Get
			Return MyBase.Tables
		End Get
	End Property
	
	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public Shadows ReadOnly Property Relations() As DataRelationCollection
		Get
			Return MyBase.Relations
		End Get
	End Property
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Sub InitializeDerivedDataSet()
		Me.BeginInit
		Me.InitClass
		Me.EndInit
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Public Overrides Function Clone() As DataSet
		Dim cln As clsDstblFishSpecies = CType(MyBase.Clone,clsDstblFishSpecies)
		cln.InitVars
		cln.SchemaSerializationMode = Me.SchemaSerializationMode
		Return cln
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function ShouldSerializeTables() As Boolean
		Return false
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function ShouldSerializeRelations() As Boolean
		Return false
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
		If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
			Me.Reset
			Dim ds As DataSet = New DataSet()
			ds.ReadXml(reader)
			If (Not (ds.Tables("tblFishSpecies")) Is Nothing) Then
				MyBase.Tables.Add(New clsDbtblFishSpecies.clsDttblFishSpecies(ds.Tables("tblFishSpecies")))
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
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
		Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
		Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
		' Rewinds the stream; without this, XmlSchema.Read would start at the end and find
		' nothing.
		stream.Position = 0
		Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Friend Overloads Sub InitVars()
		' Default overload: refreshes the cached table and also runs the table's own InitVars.
		Me.InitVars(true)
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Friend Overloads Sub InitVars(ByVal initTable As Boolean)
		' If no table with this name exists, the field becomes Nothing. If one exists but is not
		' the typed class, the CType throws InvalidCastException.
		Me.dttblFishSpecies = CType(MyBase.Tables("tblFishSpecies"),clsDbtblFishSpecies.clsDttblFishSpecies)
		' Only the binary deserialization path passes False, skipping the table-level InitVars.
		If (initTable = true) Then
			If (Not (Me.dttblFishSpecies) Is Nothing) Then
				Me.dttblFishSpecies.InitVars
			End If
		End If
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Private Sub InitClass()
		Me.DataSetName = "tblFishSpecies"
		Me.Prefix = ""
		Me.Namespace = "http://tempuri.org/tblFishSpecies.xsd"
		Me.EnforceConstraints = true
		Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
		Me.dttblFishSpecies = New clsDbtblFishSpecies.clsDttblFishSpecies()
		MyBase.Tables.Add(Me.dttblFishSpecies)
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Private Function ShouldSerializetblFishSpecies() As Boolean
		Return false
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
		If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
			Me.InitVars
		End If
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()>  _
	Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
		' A fresh instance is built on each call just to obtain the namespace and the generated
		' schema.
		Dim ds As clsDstblFishSpecies = New clsDstblFishSpecies()
		Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
		Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
		Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
		any.Namespace = ds.Namespace
		sequence.Items.Add(any)
		type.Particle = sequence
		Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
		If xs.Contains(dsSchema.TargetNamespace) Then
			Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
			Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
			Try 
				Dim schema As System.Xml.Schema.XmlSchema = Nothing
				dsSchema.Write(s1)
				Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
				Do While schemas.MoveNext
					schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
					' Truncates s2 before each candidate so bytes from a previous, longer schema
					' cannot linger.
					s2.SetLength(0)
					schema.Write(s2)
					' Only schemas of equal length are compared. For example, two 500-byte schemas
					' are compared, but a 480-byte one is skipped at once.
					If (s1.Length = s2.Length) Then
						s1.Position = 0
						s2.Position = 0
						
						' The comparison is done in the condition, which advances both streams one
						' byte per pass. The loop stops at the first differing byte or at the end
						' of s1.
						Do While ((s1.Position <> s1.Length)  _
									AndAlso (s1.ReadByte = s2.ReadByte))
							
							
						Loop
						' Position equals Length only if every byte matched. In the 500-byte
						' example that means Position = 500, so the schema is already present.
						If (s1.Position = s1.Length) Then
							Return type
						End If
					End If
					
				Loop
			Finally
				' Runs on every exit, including the early Return, so both streams are always
				' closed.
				If (Not (s1) Is Nothing) Then
					s1.Close
				End If
				If (Not (s2) Is Nothing) Then
					s2.Close
				End If
			End Try
		End If
		' Reached when xs has no schema in this namespace or none of them matched byte for byte.
		xs.Add(dsSchema)
		Return type
	End Function
	
	Public Delegate Sub tblFishSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblFishSpecies.clsDttblFishSpeciesRowChangeEventArgs)
	
End Class
