''' <summary>
''' Typed DataSet with the single table tblPalletSetup, as clsDstblBin does it for tblBin. The data class
''' fills it by table name, so the rows land in the typed table.
''' </summary>
Friend Class clsDstblPalletSetup
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "tblPalletSetup"
        MyBase.Tables.Add(New clsDbtblPalletSetup.clsDttblPalletSetup())
    End Sub

End Class
