''' <summary>
''' Typed DataSet with the single table tblBoatTrip, as clsDstblBin does it for tblBin. The data class
''' fills it by table name, so the rows land in the typed table.
''' </summary>
Friend Class clsDstblBoatTrip
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "tblBoatTrip"
        MyBase.Tables.Add(New clsDbtblBoatTrip.clsDttblBoatTrip())
    End Sub

End Class
