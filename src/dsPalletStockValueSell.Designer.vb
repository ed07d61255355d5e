' Typed DataSet dsPalletStockValueSell, table "PalletStockValueSell": filled by mdlReports.GetPalletStockValueSellReport
' Every column allows DBNull.
Public Class dsPalletStockValueSell
    Inherits DataSet

    Private m_dtPalletStockValueSell As PalletStockValueSellDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletStockValueSell"
        Me.m_dtPalletStockValueSell = New PalletStockValueSellDataTable()
        Me.Tables.Add(Me.m_dtPalletStockValueSell)
    End Sub

    Public ReadOnly Property PalletStockValueSell() As PalletStockValueSellDataTable
        Get
            Return Me.m_dtPalletStockValueSell
        End Get
    End Property

    Public Class PalletStockValueSellDataTable
        Inherits TypedTableBase(Of PalletStockValueSellRow)

        Public Sub New()
            Me.TableName = "PalletStockValueSell"
            Me.Columns.Add("PalletID", GetType(Integer))
            Me.Columns.Add("PalletProductID", GetType(Integer))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("PalletDestinationID", GetType(Integer))
            Me.Columns.Add("PalletFishSpecies", GetType(String))
            Me.Columns.Add("PalletFishSpeciesID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("PalletMinWeight", GetType(Single))
            Me.Columns.Add("PalletMaxWeight", GetType(Single))
            Me.Columns.Add("PalletStatus", GetType(Integer))
            Me.Columns.Add("PalletstatusDescription", GetType(String))
            Me.Columns.Add("PalletFinished", GetType(Boolean))
            Me.Columns.Add("Mix", GetType(String))
            Me.Columns.Add("BinCount", GetType(Integer))
            Me.Columns.Add("Value", GetType(Decimal))
            Me.Columns.Add("PalletWeightRate", GetType(Decimal))
            Me.Columns.Add("PalletWeight", GetType(Double))
        End Sub

        Public Function NewPalletStockValueSellRow() As PalletStockValueSellRow
            Return CType(Me.NewRow, PalletStockValueSellRow)
        End Function

        Public Sub AddPalletStockValueSellRow(ByVal row As PalletStockValueSellRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PalletStockValueSellRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PalletStockValueSellRow)
        End Function
    End Class

    Public Class PalletStockValueSellRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
