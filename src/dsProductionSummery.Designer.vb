' Typed DataSet dsProductionSummery, table "ProductionSummery": filled by mdlReports.GetProductionSummaryReport
' Every column allows DBNull.
Public Class dsProductionSummery
    Inherits DataSet

    Private m_dtProductionSummery As ProductionSummeryDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsProductionSummery"
        Me.m_dtProductionSummery = New ProductionSummeryDataTable()
        Me.Tables.Add(Me.m_dtProductionSummery)
    End Sub

    Public ReadOnly Property ProductionSummery() As ProductionSummeryDataTable
        Get
            Return Me.m_dtProductionSummery
        End Get
    End Property

    Public Class ProductionSummeryDataTable
        Inherits TypedTableBase(Of ProductionSummeryRow)

        Public Sub New()
            Me.TableName = "ProductionSummery"
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinID", GetType(Integer))
            Me.Columns.Add("BinPalletID", GetType(Integer))
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsBoatCount", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
        End Sub

        Public Function NewProductionSummeryRow() As ProductionSummeryRow
            Return CType(Me.NewRow, ProductionSummeryRow)
        End Function

        Public Sub AddProductionSummeryRow(ByVal row As ProductionSummeryRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProductionSummeryRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ProductionSummeryRow)
        End Function
    End Class

    Public Class ProductionSummeryRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
