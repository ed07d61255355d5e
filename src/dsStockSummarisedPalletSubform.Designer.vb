' Typed DataSet dsStockSummarisedPalletSubform, table "StockSummarisedPalletSubform": filled by mdlReports.GetStockSummarisedPalletSubform
' Every column allows DBNull.
Public Class dsStockSummarisedPalletSubform
    Inherits DataSet

    Private m_dtStockSummarisedPalletSubform As StockSummarisedPalletSubformDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsStockSummarisedPalletSubform"
        Me.m_dtStockSummarisedPalletSubform = New StockSummarisedPalletSubformDataTable()
        Me.Tables.Add(Me.m_dtStockSummarisedPalletSubform)
    End Sub

    Public ReadOnly Property StockSummarisedPalletSubform() As StockSummarisedPalletSubformDataTable
        Get
            Return Me.m_dtStockSummarisedPalletSubform
        End Get
    End Property

    Public Class StockSummarisedPalletSubformDataTable
        Inherits TypedTableBase(Of StockSummarisedPalletSubformRow)

        Public Sub New()
            Me.TableName = "StockSummarisedPalletSubform"
            Me.Columns.Add("BinFishSpeciesID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("FishSpeciesName", GetType(String))
            Me.Columns.Add("ListPalletSelectes", GetType(String))
            Me.Columns.Add("ListPalletSelectesSpeciesSize", GetType(String))
        End Sub

        Public Function NewStockSummarisedPalletSubformRow() As StockSummarisedPalletSubformRow
            Return CType(Me.NewRow, StockSummarisedPalletSubformRow)
        End Function

        Public Sub AddStockSummarisedPalletSubformRow(ByVal row As StockSummarisedPalletSubformRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StockSummarisedPalletSubformRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(StockSummarisedPalletSubformRow)
        End Function
    End Class

    Public Class StockSummarisedPalletSubformRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
