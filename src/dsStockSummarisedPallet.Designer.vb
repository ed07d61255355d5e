' Typed DataSet dsStockSummarisedPallet, table "StockSummarisedPallet": filled by mdlReports.GetStockSummarisedPallet
' Every column allows DBNull.
Public Class dsStockSummarisedPallet
    Inherits DataSet

    Private m_dtStockSummarisedPallet As StockSummarisedPalletDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsStockSummarisedPallet"
        Me.m_dtStockSummarisedPallet = New StockSummarisedPalletDataTable()
        Me.Tables.Add(Me.m_dtStockSummarisedPallet)
    End Sub

    Public ReadOnly Property StockSummarisedPallet() As StockSummarisedPalletDataTable
        Get
            Return Me.m_dtStockSummarisedPallet
        End Get
    End Property

    Public Class StockSummarisedPalletDataTable
        Inherits TypedTableBase(Of StockSummarisedPalletRow)

        Public Sub New()
            Me.TableName = "StockSummarisedPallet"
            Me.Columns.Add("BinID", GetType(Integer))
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("DestinationLocal", GetType(Boolean))
            Me.Columns.Add("BinBoatID", GetType(Integer))
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("BinFishSpeciesID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("FishSpeciesName", GetType(String))
            Me.Columns.Add("BinProductID", GetType(Integer))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("ProductFrozen", GetType(Boolean))
            Me.Columns.Add("BinTotalWeight", GetType(Single))
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("BinTemperature", GetType(Single))
            Me.Columns.Add("BinAccurateWeight", GetType(Single))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("BinSplit", GetType(Boolean))
            Me.Columns.Add("DestinationStock", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinMark", GetType(Boolean))
            Me.Columns.Add("BinPalletID", GetType(Integer))
            Me.Columns.Add("PalletSelect", GetType(Boolean))
        End Sub

        Public Function NewStockSummarisedPalletRow() As StockSummarisedPalletRow
            Return CType(Me.NewRow, StockSummarisedPalletRow)
        End Function

        Public Sub AddStockSummarisedPalletRow(ByVal row As StockSummarisedPalletRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StockSummarisedPalletRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(StockSummarisedPalletRow)
        End Function
    End Class

    Public Class StockSummarisedPalletRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
