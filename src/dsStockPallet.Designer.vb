' Typed DataSet dsStockPallet, table "StockPallet": filled by mdlReports.GetStockPallet
' Every column allows DBNull.
Public Class dsStockPallet
    Inherits DataSet

    Private m_dtStockPallet As StockPalletDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsStockPallet"
        Me.m_dtStockPallet = New StockPalletDataTable()
        Me.Tables.Add(Me.m_dtStockPallet)
    End Sub

    Public ReadOnly Property StockPallet() As StockPalletDataTable
        Get
            Return Me.m_dtStockPallet
        End Get
    End Property

    Public Class StockPalletDataTable
        Inherits TypedTableBase(Of StockPalletRow)

        Public Sub New()
            Me.TableName = "StockPallet"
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

        Public Function NewStockPalletRow() As StockPalletRow
            Return CType(Me.NewRow, StockPalletRow)
        End Function

        Public Sub AddStockPalletRow(ByVal row As StockPalletRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StockPalletRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(StockPalletRow)
        End Function
    End Class

    Public Class StockPalletRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
