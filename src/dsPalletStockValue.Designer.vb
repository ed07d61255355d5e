' Typed DataSet dsPalletStockValue, table "PalletStockValue": filled by mdlReports.GetPalletStockValueReport
' Every column allows DBNull.
Public Class dsPalletStockValue
    Inherits DataSet

    Private m_dtPalletStockValue As PalletStockValueDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletStockValue"
        Me.m_dtPalletStockValue = New PalletStockValueDataTable()
        Me.Tables.Add(Me.m_dtPalletStockValue)
    End Sub

    Public ReadOnly Property PalletStockValue() As PalletStockValueDataTable
        Get
            Return Me.m_dtPalletStockValue
        End Get
    End Property

    Public Class PalletStockValueDataTable
        Inherits TypedTableBase(Of PalletStockValueRow)

        Public Sub New()
            Me.TableName = "PalletStockValue"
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

        Public Function NewPalletStockValueRow() As PalletStockValueRow
            Return CType(Me.NewRow, PalletStockValueRow)
        End Function

        Public Sub AddPalletStockValueRow(ByVal row As PalletStockValueRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PalletStockValueRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PalletStockValueRow)
        End Function
    End Class

    Public Class PalletStockValueRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
