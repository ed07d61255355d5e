''' <summary>
''' Typed DataSet with the single table tblEmployees, as clsDstblBin does it for tblBin. The data class
''' fills it by table name, so the rows land in the typed table.
''' </summary>
Friend Class clsDstblEmployees
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "tblEmployees"
        MyBase.Tables.Add(New clsDbtblEmployees.clsDttblEmployees())
    End Sub

End Class
