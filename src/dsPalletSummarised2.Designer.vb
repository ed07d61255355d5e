' Typed DataSet dsPalletSummarised2, table "PalletSummarised2": used by dsPalletSummarised2TableAdapters.PalletSummarised2TableAdapter
' Every column allows DBNull.
Public Class dsPalletSummarised2
    Inherits DataSet

    Private m_dtPalletSummarised2 As PalletSummarised2DataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletSummarised2"
        Me.m_dtPalletSummarised2 = New PalletSummarised2DataTable()
        Me.Tables.Add(Me.m_dtPalletSummarised2)
    End Sub

    Public Class PalletSummarised2DataTable
        Inherits DataTable

        Public Sub New()
            Me.TableName = "PalletSummarised2"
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
        End Sub
    End Class

End Class
