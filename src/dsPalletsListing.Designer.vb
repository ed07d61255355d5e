' Typed DataSet dsPalletsListing, table "PalletsListing": filled by mdlReports.GetPalletsListing
' Every column allows DBNull.
Public Class dsPalletsListing
    Inherits DataSet

    Private m_dtPalletsListing As PalletsListingDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletsListing"
        Me.m_dtPalletsListing = New PalletsListingDataTable()
        Me.Tables.Add(Me.m_dtPalletsListing)
    End Sub

    Public ReadOnly Property PalletsListing() As PalletsListingDataTable
        Get
            Return Me.m_dtPalletsListing
        End Get
    End Property

    Public Class PalletsListingDataTable
        Inherits TypedTableBase(Of PalletsListingRow)

        Public Sub New()
            Me.TableName = "PalletsListing"
            Me.Columns.Add("PalletID", GetType(Integer))
            Me.Columns.Add("PalletDestinationID", GetType(Integer))
            Me.Columns.Add("PalletFishSpeciesID", GetType(Integer))
            Me.Columns.Add("PalletFishSpecies", GetType(String))
            Me.Columns.Add("PalletProductID", GetType(Integer))
            Me.Columns.Add("PalletMinWeight", GetType(Single))
            Me.Columns.Add("PalletMaxWeight", GetType(Single))
            Me.Columns.Add("PalletDate", GetType(Date))
            Me.Columns.Add("PalletTime", GetType(Date))
            Me.Columns.Add("PalletFinished", GetType(Boolean))
            Me.Columns.Add("PalletStatus", GetType(Integer))
            Me.Columns.Add("PalletSelect", GetType(Boolean))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("PalletstatusDescription", GetType(String))
        End Sub

        Public Function NewPalletsListingRow() As PalletsListingRow
            Return CType(Me.NewRow, PalletsListingRow)
        End Function

        Public Sub AddPalletsListingRow(ByVal row As PalletsListingRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PalletsListingRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PalletsListingRow)
        End Function
    End Class

    Public Class PalletsListingRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
