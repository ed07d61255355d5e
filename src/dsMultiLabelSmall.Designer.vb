' Typed DataSet dsMultiLabelSmall, table "MultiLabelSmall": filled by mdlReports.GetMultiLabelSmall, printed by PrintMultiLabelSmallGraderReport
' Every column allows DBNull.
Public Class dsMultiLabelSmall
    Inherits DataSet

    Private m_dtMultiLabelSmall As MultiLabelSmallDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsMultiLabelSmall"
        Me.m_dtMultiLabelSmall = New MultiLabelSmallDataTable()
        Me.Tables.Add(Me.m_dtMultiLabelSmall)
    End Sub

    Public ReadOnly Property MultiLabelSmall() As MultiLabelSmallDataTable
        Get
            Return Me.m_dtMultiLabelSmall
        End Get
    End Property

    Public Class MultiLabelSmallDataTable
        Inherits TypedTableBase(Of MultiLabelSmallRow)

        Public Sub New()
            Me.TableName = "MultiLabelSmall"
            Me.Columns.Add("BinID", GetType(Integer))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("FishSpeciesName", GetType(String))
            Me.Columns.Add("SumOfBinDetailsBoatCount", GetType(String))
            Me.Columns.Add("SumOfBinDetailsBoatWeight", GetType(Decimal))
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinGraderBay", GetType(String))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinPalletID", GetType(Integer))
            Me.Columns.Add("BinPalletIDPart", GetType(String))
            Me.Columns.Add("ProductFrozen", GetType(Boolean))
            Me.Columns.Add("BinAccurateWeight", GetType(Single))
            Me.Columns.Add("BinNote", GetType(String))
        End Sub

        Public Function NewMultiLabelSmallRow() As MultiLabelSmallRow
            Return CType(Me.NewRow, MultiLabelSmallRow)
        End Function

        Public Sub AddMultiLabelSmallRow(ByVal row As MultiLabelSmallRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MultiLabelSmallRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MultiLabelSmallRow)
        End Function
    End Class

    Public Class MultiLabelSmallRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
