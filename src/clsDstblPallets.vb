''' <summary>
''' Typed DataSet with the single table tblPallets, as clsDstblBin does it for tblBin. The data class
''' fills it by table name, so the rows land in the typed table.
''' </summary>
Friend Class clsDstblPallets
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "tblPallets"
        MyBase.Tables.Add(New clsDbtblPallets.clsDttblPallets())
    End Sub

End Class
