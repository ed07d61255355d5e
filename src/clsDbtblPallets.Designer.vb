Option Strict Off
Option Explicit On

Partial Friend NotInheritable Class clsDbtblPallets
    
    Partial Friend Class clsDttblPallets
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblPallets)
        
        Private m_dcPalletID As Global.System.Data.DataColumn
        
        Private m_dcPalletDestinationID As Global.System.Data.DataColumn

        Private m_dcPalletFishSpeciesID As Global.System.Data.DataColumn
        
        Private m_dcPalletFishSpecies As Global.System.Data.DataColumn
        
        Private m_dcPalletProductID As Global.System.Data.DataColumn
        
        Private m_dcPalletMinWeight As Global.System.Data.DataColumn
        
        Private m_dcPalletMaxWeight As Global.System.Data.DataColumn
        
        Private m_dcPalletDate As Global.System.Data.DataColumn
        
        Private m_dcPalletTime As Global.System.Data.DataColumn
        
        Private m_dcPalletFinished As Global.System.Data.DataColumn
        
        Private m_dcPalletStatus As Global.System.Data.DataColumn
        
        Private m_dcPalletSelect As Global.System.Data.DataColumn
        
        Private m_dcSSMA_TimeStamp As Global.System.Data.DataColumn
        
        Public Event tblPalletsRowDeleted As tblPalletsRowChangeEventHandler
        
        Public Overloads Sub AddtblPalletsRow(ByVal row As clsDrtblPallets)
            Me.Rows.Add(row)
        End Sub
        
        Public Overloads Function AddtblPalletsRow(ByVal PalletID As Integer, ByVal PalletDestinationID As Integer, ByVal PalletFishSpeciesID As Integer, ByVal PalletFishSpecies As String, ByVal PalletProductID As Integer, ByVal PalletMinWeight As Single, ByVal PalletMaxWeight As Single, ByVal PalletDate As Date, ByVal PalletTime As Date, ByVal PalletFinished As Boolean, ByVal PalletStatus As Integer, ByVal PalletSelect As Boolean) As clsDrtblPallets
            Dim rowclsDrtblPallets As clsDrtblPallets = CType(Me.NewRow,clsDrtblPallets)
            Dim columnValuesArray() As Object = New Object() {PalletID, PalletDestinationID, PalletFishSpeciesID, PalletFishSpecies, PalletProductID, PalletMinWeight, PalletMaxWeight, PalletDate, PalletTime, PalletFinished, PalletStatus, PalletSelect, New Byte() {}}
            rowclsDrtblPallets.ItemArray = columnValuesArray
            Me.Rows.Add(rowclsDrtblPallets)
            Return rowclsDrtblPallets
        End Function
        
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As clsDttblPallets = CType(MyBase.Clone,clsDttblPallets)
            cln.InitVars
            Return cln
        End Function
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New clsDttblPallets()
        End Function
        
        Friend Sub InitVars()
            Me.m_dcPalletID = MyBase.Columns("PalletID")
            Me.m_dcPalletDestinationID = MyBase.Columns("PalletDestinationID")
            Me.m_dcPalletFishSpeciesID = MyBase.Columns("PalletFishSpeciesID")
            Me.m_dcPalletFishSpecies = MyBase.Columns("PalletFishSpecies")
            Me.m_dcPalletProductID = MyBase.Columns("PalletProductID")
            Me.m_dcPalletMinWeight = MyBase.Columns("PalletMinWeight")
            Me.m_dcPalletMaxWeight = MyBase.Columns("PalletMaxWeight")
            Me.m_dcPalletDate = MyBase.Columns("PalletDate")
            Me.m_dcPalletTime = MyBase.Columns("PalletTime")
            Me.m_dcPalletFinished = MyBase.Columns("PalletFinished")
            Me.m_dcPalletStatus = MyBase.Columns("PalletStatus")
            Me.m_dcPalletSelect = MyBase.Columns("PalletSelect")
            Me.m_dcSSMA_TimeStamp = MyBase.Columns("SSMA_TimeStamp")
        End Sub
        
        Private Sub InitClass()
            Me.m_dcPalletID = New Global.System.Data.DataColumn("PalletID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletID.AllowDBNull = false
            MyBase.Columns.Add(Me.m_dcPalletID)
            Me.m_dcPalletDestinationID = New Global.System.Data.DataColumn("PalletDestinationID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletDestinationID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletDestinationID)
            Me.m_dcPalletFishSpeciesID = New Global.System.Data.DataColumn("PalletFishSpeciesID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletFishSpeciesID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletFishSpeciesID)
            Me.m_dcPalletFishSpecies = New Global.System.Data.DataColumn("PalletFishSpecies", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletFishSpecies.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletFishSpecies)
            Me.m_dcPalletProductID = New Global.System.Data.DataColumn("PalletProductID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletProductID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletProductID)
            Me.m_dcPalletMinWeight = New Global.System.Data.DataColumn("PalletMinWeight", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletMinWeight.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletMinWeight)
            Me.m_dcPalletMaxWeight = New Global.System.Data.DataColumn("PalletMaxWeight", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletMaxWeight.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletMaxWeight)
            Me.m_dcPalletDate = New Global.System.Data.DataColumn("PalletDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletDate)
            Me.m_dcPalletTime = New Global.System.Data.DataColumn("PalletTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletTime.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletTime)
            Me.m_dcPalletFinished = New Global.System.Data.DataColumn("PalletFinished", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletFinished.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletFinished)
            Me.m_dcPalletStatus = New Global.System.Data.DataColumn("PalletStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletStatus.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletStatus)
            Me.m_dcPalletSelect = New Global.System.Data.DataColumn("PalletSelect", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletSelect.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletSelect)
            Me.m_dcSSMA_TimeStamp = New Global.System.Data.DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSSMA_TimeStamp.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcSSMA_TimeStamp)
        End Sub
        
        Public Function NewtblPalletsRow() As clsDrtblPallets
            Return CType(Me.NewRow,clsDrtblPallets)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrtblPallets(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblPallets)
        End Function
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblPalletsRowChangedEvent) Is Nothing) Then
                RaiseEvent tblPalletsRowChanged(Me, New clsDttblPalletsRowChangeEventArgs(CType(e.Row,clsDrtblPallets), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblPalletsRowChangingEvent) Is Nothing) Then
                RaiseEvent tblPalletsRowChanging(Me, New clsDttblPalletsRowChangeEventArgs(CType(e.Row,clsDrtblPallets), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblPalletsRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblPalletsRowDeleted(Me, New clsDttblPalletsRowChangeEventArgs(CType(e.Row,clsDrtblPallets), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblPalletsRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblPalletsRowDeleting(Me, New clsDttblPalletsRowChangeEventArgs(CType(e.Row,clsDrtblPallets), e.Action))
            End If
        End Sub
        
        Public Sub RemovetblPalletsRow(ByVal row As clsDrtblPallets)
            Me.Rows.Remove(row)
        End Sub
        
        Public Delegate Sub tblPalletsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblPalletsRowChangeEventArgs)
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Friend Class clsDrtblPallets
        Inherits Global.System.Data.DataRow
        
        Private m_dttblPallets As clsDttblPallets
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.m_dttblPallets = CType(Me.Table,clsDttblPallets)
        End Sub
        
        Public Property PalletID() As Integer
            Get
                Return CType(Me(Me.m_dttblPallets.PalletIDColumn),Integer)
            End Get
            Set
                Me(Me.m_dttblPallets.PalletIDColumn) = value
            End Set
        End Property
        
        Public Property PalletDestinationID() As Integer
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletDestinationIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletDestinationID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletDestinationIDColumn) = value
            End Set
        End Property
        
        Public Function IsPalletDestinationIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletDestinationIDColumn)
        End Function
        
        Public Sub SetPalletDestinationIDNull()
            Me(Me.m_dttblPallets.PalletDestinationIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property PalletFishSpeciesID() As Integer
            Get
                Try
                    Return CType(Me(Me.m_dttblPallets.PalletFishSpeciesIDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletFishSpeciesID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletFishSpeciesIDColumn) = value
            End Set
        End Property

        Public Function IsPalletFishSpeciesIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletFishSpeciesIDColumn)
        End Function

        Public Sub SetPalletFishSpeciesIDNull()
            Me(Me.m_dttblPallets.PalletFishSpeciesIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property PalletFishSpecies() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletFishSpeciesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletFishSpecies' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletFishSpeciesColumn) = value
            End Set
        End Property
        
        Public Function IsPalletFishSpeciesNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletFishSpeciesColumn)
        End Function
        
        Public Sub SetPalletFishSpeciesNull()
            Me(Me.m_dttblPallets.PalletFishSpeciesColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletProductID() As Integer
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletProductIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletProductID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletProductIDColumn) = value
            End Set
        End Property
        
        Public Function IsPalletProductIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletProductIDColumn)
        End Function
        
        Public Sub SetPalletProductIDNull()
            Me(Me.m_dttblPallets.PalletProductIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletMinWeight() As Single
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletMinWeightColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletMinWeight' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletMinWeightColumn) = value
            End Set
        End Property
        
        Public Function IsPalletMinWeightNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletMinWeightColumn)
        End Function
        
        Public Sub SetPalletMinWeightNull()
            Me(Me.m_dttblPallets.PalletMinWeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletMaxWeight() As Single
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletMaxWeightColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletMaxWeight' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletMaxWeightColumn) = value
            End Set
        End Property
        
        Public Function IsPalletMaxWeightNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletMaxWeightColumn)
        End Function
        
        Public Sub SetPalletMaxWeightNull()
            Me(Me.m_dttblPallets.PalletMaxWeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletDate() As Date
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletDateColumn) = value
            End Set
        End Property
        
        Public Function IsPalletDateNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletDateColumn)
        End Function
        
        Public Sub SetPalletDateNull()
            Me(Me.m_dttblPallets.PalletDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletTime() As Date
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletTime' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletTimeColumn) = value
            End Set
        End Property
        
        Public Function IsPalletTimeNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletTimeColumn)
        End Function
        
        Public Sub SetPalletTimeNull()
            Me(Me.m_dttblPallets.PalletTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletFinished() As Boolean
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletFinishedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletFinished' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletFinishedColumn) = value
            End Set
        End Property
        
        Public Function IsPalletFinishedNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletFinishedColumn)
        End Function
        
        Public Sub SetPalletFinishedNull()
            Me(Me.m_dttblPallets.PalletFinishedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletStatus' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletStatusColumn) = value
            End Set
        End Property
        
        Public Function IsPalletStatusNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletStatusColumn)
        End Function
        
        Public Sub SetPalletStatusNull()
            Me(Me.m_dttblPallets.PalletStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PalletSelect() As Boolean
            Get
                Try 
                    Return CType(Me(Me.m_dttblPallets.PalletSelectColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletSelect' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblPallets.PalletSelectColumn) = value
            End Set
        End Property
        
        Public Function IsPalletSelectNull() As Boolean
            Return Me.IsNull(Me.m_dttblPallets.PalletSelectColumn)
        End Function
        
        Public Sub SetPalletSelectNull()
            Me(Me.m_dttblPallets.PalletSelectColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property SSMA_TimeStamp() As Byte()
            Get
                Return CType(Me(Me.m_dttblPallets.SSMA_TimeStampColumn),Byte())
            End Get
            Set
                Me(Me.m_dttblPallets.SSMA_TimeStampColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDttblPalletsRowChangeEventArgs
        Inherits Global.System.EventArgs
        
        Private eventRow As clsDrtblPallets
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As clsDrtblPallets, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row As clsDrtblPallets
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
End Class
