' Typed DataSet dsBoatDetailedSpecies, table "BoatDetailedSpecies": filled by mdlReports.GetBoatDetailedSpeciesReport
' Every column allows DBNull.
Public Class dsBoatDetailedSpecies
    Inherits DataSet

    Private m_dtBoatDetailedSpecies As BoatDetailedSpeciesDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatDetailedSpecies"
        Me.m_dtBoatDetailedSpecies = New BoatDetailedSpeciesDataTable()
        Me.Tables.Add(Me.m_dtBoatDetailedSpecies)
    End Sub

    Public ReadOnly Property BoatDetailedSpecies() As BoatDetailedSpeciesDataTable
        Get
            Return Me.m_dtBoatDetailedSpecies
        End Get
    End Property

    Public Class BoatDetailedSpeciesDataTable
        Inherits TypedTableBase(Of BoatDetailedSpeciesRow)

        Public Sub New()
            Me.TableName = "BoatDetailedSpecies"
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsID", GetType(Integer))
            Me.Columns.Add("BinDetailsBoatCount", GetType(Integer))
            Me.Columns.Add("BinDetailsFishSpeciesID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("BinSheetID", GetType(Integer))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
        End Sub

        Public Function NewBoatDetailedSpeciesRow() As BoatDetailedSpeciesRow
            Return CType(Me.NewRow, BoatDetailedSpeciesRow)
        End Function

        Public Sub AddBoatDetailedSpeciesRow(ByVal row As BoatDetailedSpeciesRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatDetailedSpeciesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatDetailedSpeciesRow)
        End Function
    End Class

    Public Class BoatDetailedSpeciesRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
