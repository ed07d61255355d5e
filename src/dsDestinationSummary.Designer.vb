' Typed DataSet dsDestinationSummary, table "DestinationSummary": filled by mdlReports.GetDestinationSummaryReport
' Every column allows DBNull.
Public Class dsDestinationSummary
    Inherits DataSet

    Private m_dtDestinationSummary As DestinationSummaryDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDestinationSummary"
        Me.m_dtDestinationSummary = New DestinationSummaryDataTable()
        Me.Tables.Add(Me.m_dtDestinationSummary)
    End Sub

    Public ReadOnly Property DestinationSummary() As DestinationSummaryDataTable
        Get
            Return Me.m_dtDestinationSummary
        End Get
    End Property

    Public Class DestinationSummaryDataTable
        Inherits TypedTableBase(Of DestinationSummaryRow)

        Public Sub New()
            Me.TableName = "DestinationSummary"
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinTotalWeight", GetType(Double))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
        End Sub

        Public Function NewDestinationSummaryRow() As DestinationSummaryRow
            Return CType(Me.NewRow, DestinationSummaryRow)
        End Function

        Public Sub AddDestinationSummaryRow(ByVal row As DestinationSummaryRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DestinationSummaryRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DestinationSummaryRow)
        End Function
    End Class

    Public Class DestinationSummaryRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
