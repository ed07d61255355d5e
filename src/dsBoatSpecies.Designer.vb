' Typed DataSet dsBoatSpecies, table "BoatSpecies": filled by mdlReports.GetBoatSpeciesReport
' Every column allows DBNull.
Public Class dsBoatSpecies
    Inherits DataSet

    Private m_dtBoatSpecies As BoatSpeciesDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatSpecies"
        Me.m_dtBoatSpecies = New BoatSpeciesDataTable()
        Me.Tables.Add(Me.m_dtBoatSpecies)
    End Sub

    Public ReadOnly Property BoatSpecies() As BoatSpeciesDataTable
        Get
            Return Me.m_dtBoatSpecies
        End Get
    End Property

    Public Class BoatSpeciesDataTable
        Inherits TypedTableBase(Of BoatSpeciesRow)

        Public Sub New()
            Me.TableName = "BoatSpecies"
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsFishSpeciesID", GetType(Integer))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
        End Sub

        Public Function NewBoatSpeciesRow() As BoatSpeciesRow
            Return CType(Me.NewRow, BoatSpeciesRow)
        End Function

        Public Sub AddBoatSpeciesRow(ByVal row As BoatSpeciesRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatSpeciesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatSpeciesRow)
        End Function
    End Class

    Public Class BoatSpeciesRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
