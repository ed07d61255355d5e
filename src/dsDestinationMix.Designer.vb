' Typed DataSet dsDestinationMix, table "DestinationMix": filled by mdlReports.GetDestinationMixReport
' Every column allows DBNull.
Public Class dsDestinationMix
    Inherits DataSet

    Private m_dtDestinationMix As DestinationMixDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDestinationMix"
        Me.m_dtDestinationMix = New DestinationMixDataTable()
        Me.Tables.Add(Me.m_dtDestinationMix)
    End Sub

    Public ReadOnly Property DestinationMix() As DestinationMixDataTable
        Get
            Return Me.m_dtDestinationMix
        End Get
    End Property

    Public Class DestinationMixDataTable
        Inherits TypedTableBase(Of DestinationMixRow)

        Public Sub New()
            Me.TableName = "DestinationMix"
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BinSheetID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("BinTotalWeight", GetType(Double))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("BinBoatID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
        End Sub

        Public Function NewDestinationMixRow() As DestinationMixRow
            Return CType(Me.NewRow, DestinationMixRow)
        End Function

        Public Sub AddDestinationMixRow(ByVal row As DestinationMixRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DestinationMixRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DestinationMixRow)
        End Function
    End Class

    Public Class DestinationMixRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
