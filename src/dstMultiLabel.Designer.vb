' Typed DataSet dstMultiLabel, table "MultiLabel": filled by mdlReports.GetMultiLabel, printed by PrintMultiLabelGraderReport
' Every column allows DBNull.
Public Class dstMultiLabel
    Inherits DataSet

    Private m_dtMultiLabel As MultiLabelDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dstMultiLabel"
        Me.m_dtMultiLabel = New MultiLabelDataTable()
        Me.Tables.Add(Me.m_dtMultiLabel)
    End Sub

    Public ReadOnly Property MultiLabel() As MultiLabelDataTable
        Get
            Return Me.m_dtMultiLabel
        End Get
    End Property

    Public Class MultiLabelDataTable
        Inherits TypedTableBase(Of MultiLabelRow)

        Public Sub New()
            Me.TableName = "MultiLabel"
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

        Public Function NewMultiLabelRow() As MultiLabelRow
            Return CType(Me.NewRow, MultiLabelRow)
        End Function

        Public Sub AddMultiLabelRow(ByVal row As MultiLabelRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MultiLabelRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MultiLabelRow)
        End Function
    End Class

    Public Class MultiLabelRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
