Partial Friend NotInheritable Class clsDbtblLocalConfig
    Partial Friend Class clsDttblLocalConfig
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblLocalConfig)

        Private m_dcLocalConfigMachine As Global.System.Data.DataColumn

        Private m_dcLocalConfigKey As Global.System.Data.DataColumn

        Private m_dcLocalConfigValue As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "tblLocalConfig"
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

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property LocalConfigIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcLocalConfigID
            End Get
        End Property

        Public ReadOnly Property LocalConfigMachineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcLocalConfigMachine
            End Get
        End Property

        Public ReadOnly Property LocalConfigKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcLocalConfigKey
            End Get
        End Property

        Public ReadOnly Property LocalConfigValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcLocalConfigValue
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtblLocalConfig
            Get
                Return CType(Me.Rows(index), clsDrtblLocalConfig)
            End Get
        End Property

        Public Event tblLocalConfigRowChanging As tblLocalConfigRowChangeEventHandler

        Public Event tblLocalConfigRowChanged As tblLocalConfigRowChangeEventHandler

        Public Event tblLocalConfigRowDeleting As tblLocalConfigRowChangeEventHandler

        Public Event tblLocalConfigRowDeleted As tblLocalConfigRowChangeEventHandler

        Public Overloads Sub AddtblLocalConfigRow(ByVal row As clsDrtblLocalConfig)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddtblLocalConfigRow(ByVal LocalConfigID As System.Guid, ByVal LocalConfigMachine As String, ByVal LocalConfigKey As String, ByVal LocalConfigValue As String) As clsDrtblLocalConfig
            Dim rowtblLocalConfigRow As clsDrtblLocalConfig = CType(Me.NewRow, clsDrtblLocalConfig)
            Dim columnValuesArray() As Object = New Object() {LocalConfigID, LocalConfigMachine, LocalConfigKey, LocalConfigValue}
            rowtblLocalConfigRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblLocalConfigRow)
            Return rowtblLocalConfigRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As clsDttblLocalConfig = CType(MyBase.Clone, clsDttblLocalConfig)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New clsDttblLocalConfig
        End Function

        Friend Sub InitVars()
            Me.m_dcLocalConfigID = MyBase.Columns("LocalConfigID")
            Me.m_dcLocalConfigMachine = MyBase.Columns("LocalConfigMachine")
            Me.m_dcLocalConfigKey = MyBase.Columns("LocalConfigKey")
            Me.m_dcLocalConfigValue = MyBase.Columns("LocalConfigValue")
        End Sub

        Private Sub InitClass()
            Me.m_dcLocalConfigID = New Global.System.Data.DataColumn("LocalConfigID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLocalConfigID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcLocalConfigID)
            Me.m_dcLocalConfigMachine = New Global.System.Data.DataColumn("LocalConfigMachine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLocalConfigMachine.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcLocalConfigMachine)
            Me.m_dcLocalConfigKey = New Global.System.Data.DataColumn("LocalConfigKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLocalConfigKey.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcLocalConfigKey)
            Me.m_dcLocalConfigValue = New Global.System.Data.DataColumn("LocalConfigValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLocalConfigValue.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcLocalConfigValue)
        End Sub

        Public Function NewtblLocalConfigRow() As clsDrtblLocalConfig
            Return CType(Me.NewRow, clsDrtblLocalConfig)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrtblLocalConfig(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblLocalConfig)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblLocalConfigRowChangedEvent) Is Nothing) Then
                RaiseEvent tblLocalConfigRowChanged(Me, New clsDttblLocalConfigRowChangeEventArgs(CType(e.Row, clsDrtblLocalConfig), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblLocalConfigRowChangingEvent) Is Nothing) Then
                RaiseEvent tblLocalConfigRowChanging(Me, New clsDttblLocalConfigRowChangeEventArgs(CType(e.Row, clsDrtblLocalConfig), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblLocalConfigRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblLocalConfigRowDeleted(Me, New clsDttblLocalConfigRowChangeEventArgs(CType(e.Row, clsDrtblLocalConfig), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblLocalConfigRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblLocalConfigRowDeleting(Me, New clsDttblLocalConfigRowChangeEventArgs(CType(e.Row, clsDrtblLocalConfig), e.Action))
            End If
        End Sub

        Public Sub RemovetblLocalConfigRow(ByVal row As clsDrtblLocalConfig)
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub tblLocalConfigRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblLocalConfigRowChangeEventArgs)

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Friend Class clsDrtblLocalConfig
        Inherits Global.System.Data.DataRow

        Private m_dttblLocalConfig As clsDttblLocalConfig

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.m_dttblLocalConfig = CType(Me.Table, clsDttblLocalConfig)
        End Sub

        Public Property LocalConfigID() As System.Guid
            Get
                Return DirectCast(Me(Me.m_dttblLocalConfig.LocalConfigIDColumn), Global.System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dttblLocalConfig.LocalConfigIDColumn) = value
            End Set
        End Property

        Public Property LocalConfigMachine() As String
            Get
                Return CType(Me(Me.m_dttblLocalConfig.LocalConfigMachineColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblLocalConfig.LocalConfigMachineColumn) = value
            End Set
        End Property

        Public Property LocalConfigKey() As String
            Get
                Return CType(Me(Me.m_dttblLocalConfig.LocalConfigKeyColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblLocalConfig.LocalConfigKeyColumn) = value
            End Set
        End Property

        Public Property LocalConfigValue() As String
            Get
                Return CType(Me(Me.m_dttblLocalConfig.LocalConfigValueColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblLocalConfig.LocalConfigValueColumn) = value
            End Set
        End Property

    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDttblLocalConfigRowChangeEventArgs
        Inherits Global.System.EventArgs

        Private eventRow As clsDrtblLocalConfig

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As clsDrtblLocalConfig, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblLocalConfig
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
