' Typed DataSet dsSheetsSubreport, table "SheetsSubreport": filled by mdlReports.GetSheetsSubreport
' Every column allows DBNull.
Public Class dsSheetsSubreport
    Inherits DataSet

    Private m_dtSheetsSubreport As SheetsSubreportDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsSheetsSubreport"
        Me.m_dtSheetsSubreport = New SheetsSubreportDataTable()
        Me.Tables.Add(Me.m_dtSheetsSubreport)
    End Sub

    Public ReadOnly Property SheetsSubreport() As SheetsSubreportDataTable
        Get
            Return Me.m_dtSheetsSubreport
        End Get
    End Property

    Public Class SheetsSubreportDataTable
        Inherits TypedTableBase(Of SheetsSubreportRow)

        Public Sub New()
            Me.TableName = "SheetsSubreport"
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("CountOfBinID", GetType(Integer))
            Me.Columns.Add("SumOfBinTotalCount", GetType(Integer))
            Me.Columns.Add("SumOfBinTotalWeight", GetType(Double))
            Me.Columns.Add("BinSheetID", GetType(Integer))
        End Sub

        Public Function NewSheetsSubreportRow() As SheetsSubreportRow
            Return CType(Me.NewRow, SheetsSubreportRow)
        End Function

        Public Sub AddSheetsSubreportRow(ByVal row As SheetsSubreportRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SheetsSubreportRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SheetsSubreportRow)
        End Function
    End Class

    Public Class SheetsSubreportRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
