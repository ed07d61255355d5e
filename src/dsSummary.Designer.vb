' Typed DataSet dsSummary, table "Summary": filled by mdlReports.GetSummaryReport
' Every column allows DBNull.
Public Class dsSummary
    Inherits DataSet

    Private m_dtSummary As SummaryDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsSummary"
        Me.m_dtSummary = New SummaryDataTable()
        Me.Tables.Add(Me.m_dtSummary)
    End Sub

    Public ReadOnly Property Summary() As SummaryDataTable
        Get
            Return Me.m_dtSummary
        End Get
    End Property

    Public Class SummaryDataTable
        Inherits TypedTableBase(Of SummaryRow)

        Public Sub New()
            Me.TableName = "Summary"
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinAccurateWeight", GetType(Single))
            Me.Columns.Add("BinDetailsBoatCount", GetType(Integer))
            Me.Columns.Add("BinSplit", GetType(Boolean))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("BinTemperature", GetType(Single))
            Me.Columns.Add("SheetID", GetType(Integer))
            Me.Columns.Add("SheetDate", GetType(Date))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
        End Sub

        Public Function NewSummaryRow() As SummaryRow
            Return CType(Me.NewRow, SummaryRow)
        End Function

        Public Sub AddSummaryRow(ByVal row As SummaryRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SummaryRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SummaryRow)
        End Function
    End Class

    Public Class SummaryRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
