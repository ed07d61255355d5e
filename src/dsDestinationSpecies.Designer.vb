' Typed DataSet dsDestinationSpecies, table "DestinationSpecies": filled by mdlReports.GetDestinationSpeciesReport
' Every column allows DBNull.
Public Class dsDestinationSpecies
    Inherits DataSet

    Private m_dtDestinationSpecies As DestinationSpeciesDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDestinationSpecies"
        Me.m_dtDestinationSpecies = New DestinationSpeciesDataTable()
        Me.Tables.Add(Me.m_dtDestinationSpecies)
    End Sub

    Public ReadOnly Property DestinationSpecies() As DestinationSpeciesDataTable
        Get
            Return Me.m_dtDestinationSpecies
        End Get
    End Property

    Public Class DestinationSpeciesDataTable
        Inherits TypedTableBase(Of DestinationSpeciesRow)

        Public Sub New()
            Me.TableName = "DestinationSpecies"
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Double))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
        End Sub

        Public Function NewDestinationSpeciesRow() As DestinationSpeciesRow
            Return CType(Me.NewRow, DestinationSpeciesRow)
        End Function

        Public Sub AddDestinationSpeciesRow(ByVal row As DestinationSpeciesRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DestinationSpeciesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DestinationSpeciesRow)
        End Function
    End Class

    Public Class DestinationSpeciesRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
