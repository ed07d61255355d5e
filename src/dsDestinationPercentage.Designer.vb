' Typed DataSet dsDestinationPercentage, table "DestinationPercentage": filled by mdlReports.GetDestinationPercentageReport
' Every column allows DBNull.
Public Class dsDestinationPercentage
    Inherits DataSet

    Private m_dtDestinationPercentage As DestinationPercentageDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDestinationPercentage"
        Me.m_dtDestinationPercentage = New DestinationPercentageDataTable()
        Me.Tables.Add(Me.m_dtDestinationPercentage)
    End Sub

    Public ReadOnly Property DestinationPercentage() As DestinationPercentageDataTable
        Get
            Return Me.m_dtDestinationPercentage
        End Get
    End Property

    Public Class DestinationPercentageDataTable
        Inherits TypedTableBase(Of DestinationPercentageRow)

        Public Sub New()
            Me.TableName = "DestinationPercentage"
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("BinTotalWeight", GetType(Double))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
        End Sub

        Public Function NewDestinationPercentageRow() As DestinationPercentageRow
            Return CType(Me.NewRow, DestinationPercentageRow)
        End Function

        Public Sub AddDestinationPercentageRow(ByVal row As DestinationPercentageRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DestinationPercentageRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DestinationPercentageRow)
        End Function
    End Class

    Public Class DestinationPercentageRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
