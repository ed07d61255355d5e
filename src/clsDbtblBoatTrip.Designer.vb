Option Strict Off
Option Explicit On


Partial Friend NotInheritable Class clsDbtblBoatTrip

    Friend Class clsDttblBoatTrip
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblBoatTrip)

        Private m_dcfldBoatTripSheetID As Global.System.Data.DataColumn

        Private m_dcfldBoatTripBoatID As Global.System.Data.DataColumn

        Private m_dcfldBoatTripNoPots As Global.System.Data.DataColumn

        Private m_dcfldBoatTripMoonPhase As Global.System.Data.DataColumn

        Private m_dcfldBoatTripTemp As Global.System.Data.DataColumn

        Private m_dcSSMA_TimeStamp As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "tblBoatTrip"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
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

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo,
                ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property fldBoatTripSheetIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcfldBoatTripSheetID
            End Get
        End Property

        Public ReadOnly Property fldBoatTripBoatIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcfldBoatTripBoatID
            End Get
        End Property

        Public ReadOnly Property fldBoatTripNoPotsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcfldBoatTripNoPots
            End Get
        End Property

        Public ReadOnly Property fldBoatTripMoonPhaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcfldBoatTripMoonPhase
            End Get
        End Property

        Public ReadOnly Property fldBoatTripTempColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcfldBoatTripTemp
            End Get
        End Property

        Public ReadOnly Property SSMA_TimeStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblBoatTrip
            Get
                Return CType(Me.Rows(index), clsDrtblBoatTrip)
            End Get
        End Property

        Public Event tblBoatTripRowChanging As tblBoatTripRowChangeEventHandler

        Public Event tblBoatTripRowChanged As tblBoatTripRowChangeEventHandler

        Public Event tblBoatTripRowDeleting As tblBoatTripRowChangeEventHandler

        Public Event tblBoatTripRowDeleted As tblBoatTripRowChangeEventHandler

        Public Overloads Sub AddtblBoatTripRow(ByVal row As clsDrtblBoatTrip)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddtblBoatTripRow(ByVal fldBoatTripSheetID As Integer, ByVal fldBoatTripBoatID As Integer, ByVal fldBoatTripNoPots As Integer, ByVal fldBoatTripMoonPhase As Single, ByVal fldBoatTripTemp As Single) As clsDrtblBoatTrip
            Dim rowtblBoatTripRow As clsDrtblBoatTrip = CType(Me.NewRow, clsDrtblBoatTrip)
            Dim columnValuesArray() As Object = New Object() {fldBoatTripSheetID, fldBoatTripBoatID, fldBoatTripNoPots, fldBoatTripMoonPhase, fldBoatTripTemp, New Byte() {}}
            rowtblBoatTripRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblBoatTripRow)
            Return rowtblBoatTripRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As clsDttblBoatTrip = CType(MyBase.Clone, clsDttblBoatTrip)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New clsDttblBoatTrip()
        End Function

        Friend Sub InitVars()
            Me.m_dcfldBoatTripSheetID = MyBase.Columns("fldBoatTripSheetID")
            Me.m_dcfldBoatTripBoatID = MyBase.Columns("fldBoatTripBoatID")
            Me.m_dcfldBoatTripNoPots = MyBase.Columns("fldBoatTripNoPots")
            Me.m_dcfldBoatTripMoonPhase = MyBase.Columns("fldBoatTripMoonPhase")
            Me.m_dcfldBoatTripTemp = MyBase.Columns("fldBoatTripTemp")
            Me.m_dcSSMA_TimeStamp = MyBase.Columns("SSMA_TimeStamp")
        End Sub

        Private Sub InitClass()
            Me.m_dcfldBoatTripSheetID = New Global.System.Data.DataColumn("fldBoatTripSheetID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcfldBoatTripSheetID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcfldBoatTripSheetID)
            Me.m_dcfldBoatTripBoatID = New Global.System.Data.DataColumn("fldBoatTripBoatID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcfldBoatTripBoatID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcfldBoatTripBoatID)
            Me.m_dcfldBoatTripNoPots = New Global.System.Data.DataColumn("fldBoatTripNoPots", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcfldBoatTripNoPots.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcfldBoatTripNoPots)
            Me.m_dcfldBoatTripMoonPhase = New Global.System.Data.DataColumn("fldBoatTripMoonPhase", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcfldBoatTripMoonPhase.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcfldBoatTripMoonPhase)
            Me.m_dcfldBoatTripTemp = New Global.System.Data.DataColumn("fldBoatTripTemp", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcfldBoatTripTemp.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcfldBoatTripTemp)
            Me.m_dcSSMA_TimeStamp = New Global.System.Data.DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSSMA_TimeStamp.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcSSMA_TimeStamp)
        End Sub

        Public Function NewtblBoatTripRow() As clsDrtblBoatTrip
            Return CType(Me.NewRow, clsDrtblBoatTrip)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrtblBoatTrip(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblBoatTrip)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblBoatTripRowChangedEvent) Is Nothing) Then
                RaiseEvent tblBoatTripRowChanged(Me, New clsDttblBoatTripRowChangeEventArgs(CType(e.Row, clsDrtblBoatTrip), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblBoatTripRowChangingEvent) Is Nothing) Then
                RaiseEvent tblBoatTripRowChanging(Me, New clsDttblBoatTripRowChangeEventArgs(CType(e.Row, clsDrtblBoatTrip), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblBoatTripRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblBoatTripRowDeleted(Me, New clsDttblBoatTripRowChangeEventArgs(CType(e.Row, clsDrtblBoatTrip), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblBoatTripRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblBoatTripRowDeleting(Me, New clsDttblBoatTripRowChangeEventArgs(CType(e.Row, clsDrtblBoatTrip), e.Action))
            End If
        End Sub

        Public Sub RemovetblBoatTripRow(ByVal row As clsDrtblBoatTrip)
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub tblBoatTripRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblBoatTripRowChangeEventArgs)

    End Class

    Friend Class clsDrtblBoatTrip
        Inherits Global.System.Data.DataRow

        Private m_dttblBoatTrip As clsDttblBoatTrip

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.m_dttblBoatTrip = CType(Me.Table, clsDttblBoatTrip)
        End Sub

        Public Property fldBoatTripSheetID() As Integer
            Get
                Return CType(Me(Me.m_dttblBoatTrip.fldBoatTripSheetIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblBoatTrip.fldBoatTripSheetIDColumn) = value
            End Set
        End Property

        Public Property fldBoatTripBoatID() As Integer
            Get
                Return CType(Me(Me.m_dttblBoatTrip.fldBoatTripBoatIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblBoatTrip.fldBoatTripBoatIDColumn) = value
            End Set
        End Property

        Public Property fldBoatTripNoPots() As Integer
            Get
                Try
                    Return CType(Me(Me.m_dttblBoatTrip.fldBoatTripNoPotsColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldBoatTripNoPots' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblBoatTrip.fldBoatTripNoPotsColumn) = value
            End Set
        End Property

        Public Function IsfldBoatTripNoPotsNull() As Boolean
            Return Me.IsNull(Me.m_dttblBoatTrip.fldBoatTripNoPotsColumn)
        End Function

        Public Sub SetfldBoatTripNoPotsNull()
            Me(Me.m_dttblBoatTrip.fldBoatTripNoPotsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property fldBoatTripMoonPhase() As Single
            Get
                Try
                    Return CType(Me(Me.m_dttblBoatTrip.fldBoatTripMoonPhaseColumn), Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldBoatTripMoonPhase' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Single)
                Me(Me.m_dttblBoatTrip.fldBoatTripMoonPhaseColumn) = value
            End Set
        End Property

        Public Function IsfldBoatTripMoonPhaseNull() As Boolean
            Return Me.IsNull(Me.m_dttblBoatTrip.fldBoatTripMoonPhaseColumn)
        End Function

        Public Sub SetfldBoatTripMoonPhaseNull()
            Me(Me.m_dttblBoatTrip.fldBoatTripMoonPhaseColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property fldBoatTripTemp() As Single
            Get
                Try
                    Return CType(Me(Me.m_dttblBoatTrip.fldBoatTripTempColumn), Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldBoatTripTemp' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Single)
                Me(Me.m_dttblBoatTrip.fldBoatTripTempColumn) = value
            End Set
        End Property

        Public Function IsfldBoatTripTempNull() As Boolean
            Return Me.IsNull(Me.m_dttblBoatTrip.fldBoatTripTempColumn)
        End Function

        Public Sub SetfldBoatTripTempNull()
            Me(Me.m_dttblBoatTrip.fldBoatTripTempColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property SSMA_TimeStamp() As Byte()
            Get
                Return CType(Me(Me.m_dttblBoatTrip.SSMA_TimeStampColumn), Byte())
            End Get
            Set(ByVal value As Byte())
                Me(Me.m_dttblBoatTrip.SSMA_TimeStampColumn) = value
            End Set
        End Property

    End Class

    Friend Class clsDttblBoatTripRowChangeEventArgs
        Inherits Global.System.EventArgs

        Private eventRow As clsDrtblBoatTrip

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As clsDrtblBoatTrip,
                ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblBoatTrip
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
