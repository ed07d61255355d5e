' Defines a typed DataSet that holds a single table named tblBinDetails, along with the typed row
' class and the row-change event argument class nested in clsDbtblBinDetails. Row properties read
' and write cells through the column objects of the owning clsDttblBinDetails table. For nullable
' columns they turn a DBNull cast failure into StrongTypingException and offer paired Is...Null
' and Set...Null members. The DataSet caches its table in dttblBinDetails, and InitVars looks that
' table up again by name after construction, deserialization, cloning, XML reads and any table or
' relation removal, because each of those can replace the table object.
Option Strict Off
Option Explicit On

Partial Friend NotInheritable Class clsDbtblBinDetails
	
        Partial Friend Class clsDrtblBinDetails
            Inherits Data.DataRow
            ''' <summary>
            ''' Owning typed table. Every accessor below indexes the row by this table's column
            ''' objects rather than by column name, so the accessors throw NullReferenceException
            ''' while this is Nothing.
            ''' </summary>
            Private m_dttblBinDetails As clsDttblBinDetails

            Public Sub SetBinDetailsBoatCountNull()
                ' Stores DBNull, the database null marker, rather than Nothing, so that
                ' IsNull-based checks on this column report True.
                Me(Me.m_dttblBinDetails.BinDetailsBoatCountColumn) = System.Convert.DBNull
            End Sub

            Public Property BinDetailsBoatWeight() As Single
                Get
                    ' CType of a DBNull cell to Single raises InvalidCastException, which is
                    ' rewrapped below. Callers should test IsBinDetailsBoatWeightNull before
                    ' reading.
                    Try
                        Return CType(Me(Me.m_dttblBinDetails.BinDetailsBoatWeightColumn), Single)
                    Catch e As System.InvalidCastException
                        Throw New System.Data.StrongTypingException("The value for column 'BinDetailsBoatWeight' in table 'dtDataTable' is DBNu" & _
                                "ll.", e)
                    End Try
                End Get
                Set(ByVal value As Single)
                    ' Assignment stores a non-null value, so a later IsBinDetailsBoatWeightNull
                    ' returns False.
                    Me(Me.m_dttblBinDetails.BinDetailsBoatWeightColumn) = value
                End Set
            End Property

            Public Function IsBinDetailsBoatWeightNull() As Boolean
                ' Reports True when the cell holds DBNull, which is exactly the case in which the
                ' getter above throws.
                Return Me.IsNull(Me.m_dttblBinDetails.BinDetailsBoatWeightColumn)
            End Function

            Public Sub SetBinDetailsBoatWeightNull()
                Me(Me.m_dttblBinDetails.BinDetailsBoatWeightColumn) = System.Convert.DBNull
            End Sub

            Public Property BinDetailsDate() As Date
                Get
                    Try
                        ' Same pattern as BinDetailsBoatWeight: a DBNull cell fails the cast to
                        ' Date and surfaces as StrongTypingException.
                        Return CType(Me(Me.m_dttblBinDetails.BinDetailsDateColumn), Date)
                    Catch e As System.InvalidCastException
                        Throw New System.Data.StrongTypingException("The value for column 'BinDetailsDate' in table 'dtDataTable' is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As Date)
                    Me(Me.m_dttblBinDetails.BinDetailsDateColumn) = value
                End Set
            End Property

            Public Function IsBinDetailsDateNull() As Boolean
                Return Me.IsNull(Me.m_dttblBinDetails.BinDetailsDateColumn)
            End Function

            Public Sub SetBinDetailsDateNull()
                Me(Me.m_dttblBinDetails.BinDetailsDateColumn) = System.Convert.DBNull
            End Sub

            Public Property SSMA_TimeStamp() As Byte()
                Get
                    ' There is no Try here, so a DBNull cell reaches the caller as the
                    ' InvalidCastException raised by CType.
                    Return CType(Me(Me.m_dttblBinDetails.SSMA_TimeStampColumn), Byte())
                End Get
                Set(ByVal value As Byte())
                    Me(Me.m_dttblBinDetails.SSMA_TimeStampColumn) = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Immutable carrier of the affected typed row and the DataRowAction, both fixed at
        ''' construction.
        ''' </summary>
        Friend Class clsDttblBinDetailsRowChangeEventArgs
            Inherits EventArgs
            Private eventRow As clsDrtblBinDetails
            Private eventAction As DataRowAction

            Public Sub New(ByVal row As clsDrtblBinDetails, ByVal action As DataRowAction)
                MyBase.New()
                Me.eventRow = row
                Me.eventAction = action
            End Sub

            Public ReadOnly Property Row() As clsDrtblBinDetails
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
''' Typed DataSet wrapper that exposes tblBinDetails as a strongly typed property and keeps that
''' reference in sync with Tables.
''' </summary>
Friend Class clsDstblBinDetails
	Inherits Data.DataSet
	
	Private dttblBinDetails As clsDbtblBinDetails.clsDttblBinDetails
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode; it defaults to IncludeSchema, so
    ''' serialized output carries its own schema.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
	
	<System.Diagnostics.DebuggerStepThrough()> Public Sub New()
		MyBase.New()
		' BeginInit/EndInit bracket the schema setup, and the handlers are attached only after
		' InitClass has added the table.
		Me.BeginInit()
		Me.InitClass()
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler Tables.CollectionChanged, schemaChangedHandler
		AddHandler Relations.CollectionChanged, schemaChangedHandler
		Me.EndInit()
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()> Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False tells the base constructor not to build the schema itself; the branches
        ' below restore it.
        MyBase.New(info, context, False)
		' For binary serialization the base has already restored the tables, so InitVars(False)
		' only re-caches the table reference and skips the table's own InitVars.
		If (Me.IsBinarySerialized(info, context) = True) Then
			Me.InitVars(False)
			Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
			AddHandler Tables.CollectionChanged, schemaChangedHandler1
			AddHandler Relations.CollectionChanged, schemaChangedHandler1
			Return
		End If
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
		' IncludeSchema path: the schema is loaded into a scratch DataSet and its tblBinDetails is
		' wrapped in the typed table class. DataSet-level settings are then copied and the rest is
		' merged in.
		If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
			Dim ds As System.Data.DataSet = New System.Data.DataSet()
			ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
			If (Not (ds.Tables("tblBinDetails")) Is Nothing) Then
				Tables.Add(New clsDbtblBinDetails.clsDttblBinDetails(ds.Tables("tblBinDetails")))
			End If
			Me.DataSetName = ds.DataSetName
			Me.Prefix = ds.Prefix
			Me.Namespace = ds.Namespace
			Me.Locale = ds.Locale
			Me.CaseSensitive = ds.CaseSensitive
			Me.EnforceConstraints = ds.EnforceConstraints
			' MissingSchemaAction.Add brings over any tables or columns from ds that are not yet
			' present. preserveChanges False lets incoming values replace existing ones.
			Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
			Me.InitVars()
		Else
			' When the schema is excluded, it is read straight into this instance, and no typed
			' table wrapper is created here.
			Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
		End If
		' Data is loaded only after the schema exists, so that rows have columns to land in.
		Me.GetSerializationData(info, context)
		Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
		AddHandler Tables.CollectionChanged, schemaChangedHandler
		AddHandler Relations.CollectionChanged, schemaChangedHandler
	End Sub
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> Public ReadOnly Property tblBinDetails() As clsDbtblBinDetails.clsDttblBinDetails
		Get
			' Returns Nothing when no table named tblBinDetails survived deserialization or
			' removal.
			Return Me.dttblBinDetails
		End Get
	End Property
	
    <System.ComponentModel.BrowsableAttribute(True), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property
	
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
	
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
	
	<System.Diagnostics.DebuggerStepThrough()> Protected Overrides Sub InitializeDerivedDataSet()
		Me.BeginInit()
		Me.InitClass()
		Me.EndInit()
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()> Public Overrides Function Clone() As System.Data.DataSet
		' The base Clone copies the schema, but the cached field would still point at this
		' instance's table. InitVars re-points it at the clone's own table, and the serialization
		' mode, held only in a private field, is copied by hand.
		Dim cln As clsDstblBinDetails = CType(MyBase.Clone, clsDstblBinDetails)
		cln.InitVars()
		cln.SchemaSerializationMode = Me.SchemaSerializationMode
		Return cln
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()> Protected Overrides Function ShouldSerializeTables() As Boolean
		' Returning False keeps designer serialization from writing the Tables collection.
		Return False
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()> Protected Overrides Function ShouldSerializeRelations() As Boolean
		Return False
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()> Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
		If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
			' Reset clears any existing tables before the contents of the reader are rebuilt,
			' which avoids duplicate tblBinDetails tables.
			Me.Reset()
			Dim ds As System.Data.DataSet = New System.Data.DataSet()
			ds.ReadXml(reader)
			If (Not (ds.Tables("tblBinDetails")) Is Nothing) Then
				Tables.Add(New clsDbtblBinDetails.clsDttblBinDetails(ds.Tables("tblBinDetails")))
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
			' Without an embedded schema, the reader is applied to the existing schema; InitVars
			' then refreshes the cached table.
			Me.ReadXml(reader)
			Me.InitVars()
		End If
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()> Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
		Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
		' A Nothing encoding makes XmlTextWriter use its default UTF-8 output.
		Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
		' Rewinding is required because the writer leaves the stream positioned at its end, where
		' XmlSchema.Read would find nothing to parse.
		stream.Position = 0
		Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()> Friend Overloads Sub InitVars()
		' Default overload: refreshes the cached table and also lets the table rebind its own
		' column references.
		Me.InitVars(True)
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()> Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Lookup by name yields Nothing when the table is absent; a table of another type under
        ' that name makes CType throw.
        Me.dttblBinDetails = CType(MyBase.Tables("tblBinDetails"), clsDbtblBinDetails.clsDttblBinDetails)
		If (initTable = True) Then
			If (Not (Me.dttblBinDetails) Is Nothing) Then
				Me.dttblBinDetails.InitVars()
			End If
		End If
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitClass()
		Me.DataSetName = "tblBinDetails"
		Me.Prefix = ""
		Me.Namespace = "http://tempuri.org/tblBinDetails.xsd"
		Me.EnforceConstraints = True
		Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        ' A fresh typed table is created and added, so every default-constructed instance starts
        ' with an empty tblBinDetails.
        Me.dttblBinDetails = New clsDbtblBinDetails.clsDttblBinDetails
		Tables.Add(Me.dttblBinDetails)
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()> Private Function ShouldSerializetblBinDetails() As Boolean
		' Returning False keeps the designer from serializing the tblBinDetails property.
		Return False
	End Function
	
	<System.Diagnostics.DebuggerStepThrough()> Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
		' Only removals trigger a refresh. For example, after Tables.Remove("tblBinDetails")
		' InitVars sets the cached field to Nothing.
		If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
			Me.InitVars()
		End If
	End Sub
	
	''' <summary>
	''' Builds a complex type whose sequence holds an xs:any in this DataSet's namespace. It adds
	''' the DataSet schema to xs unless a matching schema for the same target namespace is already
	''' registered.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
		Dim ds As clsDstblBinDetails = New clsDstblBinDetails()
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
					schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
					' s2 is truncated and reused for each candidate schema, while s1 holds the
					' DataSet schema written once.
					s2.SetLength(0)
					schema.Write(s2)
					' Comparing lengths first skips the byte loop for candidates whose serialized
					' size differs.
					If (s1.Length = s2.Length) Then
						s1.Position = 0
						s2.Position = 0

						' Reads both streams in step until s1 is exhausted or a pair of bytes read
						' differs.
						Do While ((s1.Position <> s1.Length) _
									AndAlso (s1.ReadByte = s2.ReadByte))


						Loop
						' When s1 has reached its end, the schema is treated as already present,
						' and the method returns without adding to xs.
						If (s1.Position = s1.Length) Then
							Return type
						End If
					End If

				Loop
			Finally
				If (Not (s1) Is Nothing) Then
					s1.Close()
				End If
				If (Not (s2) Is Nothing) Then
					s2.Close()
				End If
			End Try
		End If
		' Reached when xs has no schema for the namespace or no candidate passed the comparison
		' above.
		xs.Add(dsSchema)
		Return type
	End Function
	
	''' <summary>
	''' Handler signature for row-change notifications that carry the typed row and its
	''' DataRowAction.
	''' </summary>
	Public Delegate Sub tblBinDetailsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbtblBinDetails.clsDttblBinDetailsRowChangeEventArgs)
End Class
