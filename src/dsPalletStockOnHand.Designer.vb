' Typed DataSet dsPalletStockOnHand, table "PalletStockOnHand": filled by mdlReports.GetPalletStockOnHand
' Every column allows DBNull.
Public Class dsPalletStockOnHand
    Inherits DataSet

    Private m_dtPalletStockOnHand As PalletStockOnHandDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletStockOnHand"
        Me.m_dtPalletStockOnHand = New PalletStockOnHandDataTable()
        Me.Tables.Add(Me.m_dtPalletStockOnHand)
    End Sub

    Public ReadOnly Property PalletStockOnHand() As PalletStockOnHandDataTable
        Get
            Return Me.m_dtPalletStockOnHand
        End Get
    End Property

    Public Class PalletStockOnHandDataTable
        Inherits TypedTableBase(Of PalletStockOnHandRow)

        Public Sub New()
            Me.TableName = "PalletStockOnHand"
            Me.Columns.Add("PalletID", GetType(Integer))
            Me.Columns.Add("PalletDate", GetType(Date))
            Me.Columns.Add("PalletTime", GetType(Date))
            Me.Columns.Add("PalletDestinationID", GetType(Integer))
            Me.Columns.Add("PalletFishSpeciesID", GetType(Integer))
            Me.Columns.Add("PalletFishSpecies", GetType(String))
            Me.Columns.Add("PalletProductID", GetType(Integer))
            Me.Columns.Add("PalletMinWeight", GetType(Single))
            Me.Columns.Add("PalletMaxWeight", GetType(Single))
            Me.Columns.Add("PalletFinished", GetType(Boolean))
            Me.Columns.Add("PalletStatus", GetType(Integer))
            Me.Columns.Add("PalletSelect", GetType(Boolean))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("Mix", GetType(String))
            Me.Columns.Add("PalletsReport2", GetType(String))
        End Sub

        Public Function NewPalletStockOnHandRow() As PalletStockOnHandRow
            Return CType(Me.NewRow, PalletStockOnHandRow)
        End Function

        Public Sub AddPalletStockOnHandRow(ByVal row As PalletStockOnHandRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PalletStockOnHandRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PalletStockOnHandRow)
        End Function
    End Class

    Public Class PalletStockOnHandRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
