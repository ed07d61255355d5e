' Typed DataSet dsDestinationPercentageMix, table "DestinationPercentageMix": filled by mdlReports.GetDestinationPercentageMixReport
' Every column allows DBNull.
Public Class dsDestinationPercentageMix
    Inherits DataSet

    Private m_dtDestinationPercentageMix As DestinationPercentageMixDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDestinationPercentageMix"
        Me.m_dtDestinationPercentageMix = New DestinationPercentageMixDataTable()
        Me.Tables.Add(Me.m_dtDestinationPercentageMix)
    End Sub

    Public ReadOnly Property DestinationPercentageMix() As DestinationPercentageMixDataTable
        Get
            Return Me.m_dtDestinationPercentageMix
        End Get
    End Property

    Public Class DestinationPercentageMixDataTable
        Inherits TypedTableBase(Of DestinationPercentageMixRow)

        Public Sub New()
            Me.TableName = "DestinationPercentageMix"
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BinSheetID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("BinTotalWeight", GetType(Double))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
        End Sub

        Public Function NewDestinationPercentageMixRow() As DestinationPercentageMixRow
            Return CType(Me.NewRow, DestinationPercentageMixRow)
        End Function

        Public Sub AddDestinationPercentageMixRow(ByVal row As DestinationPercentageMixRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DestinationPercentageMixRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DestinationPercentageMixRow)
        End Function
    End Class

    Public Class DestinationPercentageMixRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
