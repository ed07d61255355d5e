' Typed DataSet dsPalletListing, table "tblPallets": used by dsPalletListingTableAdapters.tblPalletsTableAdapter
' Every column allows DBNull.
Public Class dsPalletListing
    Inherits DataSet

    Private m_dttblPallets As tblPalletsDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletListing"
        Me.m_dttblPallets = New tblPalletsDataTable()
        Me.Tables.Add(Me.m_dttblPallets)
    End Sub

    Public Class tblPalletsDataTable
        Inherits DataTable

        Public Sub New()
            Me.TableName = "tblPallets"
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
        End Sub
    End Class

End Class
